Public Class MainTests
    Implements IDisposable

    Private ReadOnly window As New main
    Private ReadOnly captions As New List(Of String)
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
End Class
