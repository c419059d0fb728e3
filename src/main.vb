Partial Public Class main
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click

    End Sub

    Private Sub btnFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFile.Click
        openFile.ShowDialog()
        inputFile.Text = openFile.FileName
    End Sub

    Private Sub btnStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStart.Click
        Try

            Dim runningPerlId As Integer

            Dim perlScript As String

            ' The script is looked up in the current directory, not the program's folder.
            perlScript = CurDir()

            perlScript = System.IO.Path.Combine(perlScript, "wordhtm2glossaryxml.pl")
            ' Perl gets at most 5000 ms. runningPerlId is 0 if perl ended in time; otherwise the
            ' process ID while perl keeps running. A failed perl run is reported as an error.
            ' Quotes are stripped from the path so it stays one quoted argument.
            Dim perl As Process = Process.Start("perl", """" + perlScript + """ """ + inputFile.Text.Replace("""", "") + """")
            runningPerlId = If(perl.WaitForExit(5000), 0, perl.Id)
            If 0 = runningPerlId AndAlso 0 <> perl.ExitCode Then Throw New Exception("A perl hibával állt le, kilépési kód: " & perl.ExitCode)
            If 0 = runningPerlId Then
                MsgBox("A konverzió rendben lefutott.", MsgBoxStyle.OKOnly, "Kész")
            Else
                MsgBox("A konverzió hosszú ideig tart. Lehet, hogy a generált fájl még nincs kész" + _
"en.", MsgBoxStyle.OKOnly, "A program fut")
            End If
            inputFile.Text = ""
        Catch perlNotStarted As System.ComponentModel.Win32Exception
            ' Process.Start raises this when perl cannot be started.
            MsgBox("Nem indítható el a perl interpreter, feltehetően nincs megfelelően felinsta" + _
"llálva", MsgBoxStyle.Critical, "Kritikus hiba.")
        Catch oops As Exception
            MsgBox(oops.ToString, MsgBoxStyle.OKOnly, "Hiba történt")
        End Try
    End Sub

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub main_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
