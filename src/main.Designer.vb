Partial Class main
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents openFile As System.Windows.Forms.OpenFileDialog
    Friend WithEvents inputFile As System.Windows.Forms.TextBox
    Friend WithEvents btnFile As System.Windows.Forms.Button
    Friend WithEvents btnStart As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnExit As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(main))
        Me.Label1 = New System.Windows.Forms.Label
        Me.openFile = New System.Windows.Forms.OpenFileDialog
        Me.inputFile = New System.Windows.Forms.TextBox
        Me.btnFile = New System.Windows.Forms.Button
        Me.btnStart = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.btnExit = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(456, 56)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Ez a program Word programmal készített szójegyzéket konvertál  a Moodle programna" & _
            "k megfelelő formátumra. Válassza ki a Word-ből elmentett htm formátumú fájlt, és" & _
            " nyomja meg a START gombot. Kilépéshez, vagy ha meggondolta magát, nyomja meg a " & _
            "Kilépés gombot."
        '
        'openFile
        '
        Me.openFile.RestoreDirectory = True
        '
        'inputFile
        '
        Me.inputFile.Location = New System.Drawing.Point(8, 96)
        Me.inputFile.Name = "inputFile"
        Me.inputFile.Size = New System.Drawing.Size(384, 20)
        Me.inputFile.TabIndex = 1
        Me.inputFile.Text = ""
        '
        'btnFile
        '
        Me.btnFile.Location = New System.Drawing.Point(400, 96)
        Me.btnFile.Name = "btnFile"
        Me.btnFile.TabIndex = 2
        Me.btnFile.Text = "Browse"
        '
        'btnStart
        '
        Me.btnStart.Font = New System.Drawing.Font("Microsoft Sans Serif", 16.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.btnStart.Location = New System.Drawing.Point(320, 144)
        Me.btnStart.Name = "btnStart"
        Me.btnStart.Size = New System.Drawing.Size(152, 48)
        Me.btnStart.TabIndex = 3
        Me.btnStart.Text = "START"
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(8, 169)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.TabIndex = 4
        Me.btnExit.Text = "Kilépés"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 72)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(200, 16)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Konvertálandó fájl (htm kiterjesztés)"
        '
        'main
        '
        Me.AutoScale = False
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(482, 216)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnStart)
        Me.Controls.Add(Me.btnFile)
        Me.Controls.Add(Me.inputFile)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "main"
        Me.Text = "Konverzió"
        Me.ResumeLayout(False)

    End Sub

End Class
