''' <summary>
''' Tests the main window by clicking its buttons in code and checking the results. Each test gets a
''' fresh window, which the constructor shows. A timer polling every 100 ms closes any other open
''' form and records its caption, so a click that opens a dialog returns and the test can assert
''' which captions appeared. Dispose stops the timer before disposing the window.
''' </summary>
Public Class MainTests
    Implements IDisposable

    Private ReadOnly window As New main
    Private ReadOnly captions As New List(Of String)
    ''' <summary>
    ''' A Windows Forms timer ticks through the message loop, which a dialog's own modal loop keeps
    ''' pumping, so this handler runs while PerformClick is still blocked.
    ''' </summary>
    Private WithEvents closer As New Timer With {.Interval = 100, .Enabled = True}

    Public Sub New()
        window.Show()
    End Sub

    ' Closes the dialog that the window opens and keeps its caption.
    Private Sub closer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles closer.Tick
        For Each form As Form In Application.OpenForms
            If form IsNot window Then
                captions.Add(form.Text)
                form.Close()
                ' Closes one form per tick, because closing a form changes OpenForms and
                ' continuing the loop over the changed collection would throw.
                Exit For
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        closer.Dispose()
        window.Dispose()
    End Sub

    <Fact>
    Public Sub BrowsePutsTheChosenFileIntoTheBox()
        window.openFile.FileName = "/tmp/szojegyzek.htm"
        window.btnFile.PerformClick()
        Assert.Equal({"Open"}, captions)
        Assert.Equal("/tmp/szojegyzek.htm", window.inputFile.Text)
    End Sub

    <Fact>
    Public Sub StartConvertsTheGlossaryIntoMoodleXml()
        Dim page As String = IO.Path.Combine(IO.Path.GetTempPath(), "szojegyzek.htm")
        IO.File.WriteAllText(page, "<html><head><meta http-equiv=Content-Type content=""text/html; charset=windows-1250""></head><body><table>" &
            "<tr><td><p>tűz</p></td><td><p>égés &amp;" & vbCrLf & " láng</p></td></tr>" &
            "<tr><td>erő</td><td>ami mozgat</td></tr><tr><td>üres</td><td></td></tr></table></body></html>", Text.Encoding.GetEncoding(1250))
        ' Removes any earlier output so the load below reads only this run's file.
        IO.File.Delete(IO.Path.ChangeExtension(page, "xml"))
        ChDir(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../stubs"))
        window.inputFile.Text = page
        window.btnStart.PerformClick()
        Assert.Equal({"Kész"}, captions)
        Assert.Equal("", window.inputFile.Text)
        Dim entries = XDocument.Load(IO.Path.ChangeExtension(page, "xml")).Descendants("ENTRY")
        Assert.Equal({"tűz", "erő"}, entries.Select(Function(entry) entry.Element("CONCEPT").Value))
        Assert.Equal({"égés & láng", "ami mozgat"}, entries.Select(Function(entry) entry.Element("DEFINITION").Value))
    End Sub

    <Fact>
    Public Sub StartReportsAFailedConversion()
        window.inputFile.Text = IO.Path.Combine(IO.Path.GetTempPath(), "nincs-ilyen-fajl.htm")
        window.btnStart.PerformClick()
        Assert.Equal({"Hiba történt"}, captions)
    End Sub

    <Fact>
    Public Sub StartWithoutPerlIsCritical()
        Dim path As String = Environment.GetEnvironmentVariable("PATH")
        Environment.SetEnvironmentVariable("PATH", "")
        Try
            window.btnStart.PerformClick()
        Finally
            ' Restored in Finally so the tests that follow keep their PATH even if the click
            ' throws.
            Environment.SetEnvironmentVariable("PATH", path)
        End Try
        Assert.Equal({"Kritikus hiba."}, captions)
    End Sub

    <Fact>
    Public Sub ExitClosesTheWindow()
        window.btnExit.PerformClick()
        Assert.True(window.IsDisposed)
    End Sub
End Class
