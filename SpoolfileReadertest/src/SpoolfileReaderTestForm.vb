''' <summary>
''' Counts the pages of an EMF spool file: the path box starts from InputValue, loading counts at
''' once when that is non-empty, and each button click counts the box's current path again.
''' </summary>
Public Class SpoolfileReaderTestForm
    Inherits Form

    Friend PathBox As New TextBox With {.Dock = DockStyle.Top}
    Friend WithEvents CountButton As New Button With {.Text = "Count pages", .Dock = DockStyle.Top}
    Friend ResultLabel As New Label With {.Dock = DockStyle.Fill}

    Public Sub New()
        Text = "Spoolfile Reader Test"
        ' Docking runs from the end of the collection, so PathBox takes the top, the button sits
        ' below it, and the label fills the rest.
        Controls.AddRange(New Control() {ResultLabel, CountButton, PathBox})
    End Sub

    Private Sub SpoolfileReaderTestForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        PathBox.Text = InputValue
        If InputValue <> "" Then ShowPageCount()
    End Sub

    Private Sub ShowPageCount() Handles CountButton.Click
        Dim Reader As ISpoolfileReaderBase = New EmfSpoolfileReader
        Try
            ResultLabel.Text = "Pages: " & Reader.GetTruePageCount(PathBox.Text)
        Catch ex As SpoolfileReaderFileNotFoundException
            ResultLabel.Text = "Spool file not found: " & PathBox.Text
        End Try
    End Sub
End Class
