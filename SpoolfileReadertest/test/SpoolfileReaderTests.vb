Public Class SpoolfileReaderTests
    ' Writes an EMF spool file: a header record with its document name, then one record for each
    ' pair of ulID and data size, its data padded to a multiple of 4 bytes.
    Private Function WriteSpoolFile(ByVal ParamArray IDAndSize As Integer()) As String
        Dim SpoolFileName As String = IO.Path.GetTempFileName()
        Using Writer As New IO.BinaryWriter(IO.File.Create(SpoolFileName))
            Writer.Write(&H10000)
            Writer.Write(24)
            Writer.Write(16)
            Writer.Write(0)
            Writer.Write(Text.Encoding.Unicode.GetBytes("Job" & vbNullChar))
            For i As Integer = 0 To IDAndSize.Length - 1 Step 2
                Writer.Write(IDAndSize(i))
                Writer.Write(IDAndSize(i + 1))
                Writer.Write(New Byte(((IDAndSize(i + 1) + 3) \ 4) * 4 - 1) {})
            Next
        End Using
        Return SpoolFileName
    End Function

    <Fact>
    Public Sub FormShowsPageCountOfOpenedFileAndNotFoundForEmptyPath()
        InputValue = WriteSpoolFile(1, 8, 1, 8)
        Using MainForm As New SpoolfileReaderTestForm
            MainForm.Show()
            Assert.Equal("Pages: 2", MainForm.ResultLabel.Text)
            MainForm.PathBox.Text = ""
            MainForm.CountButton.PerformClick()
            Assert.Equal("Spool file not found: ", MainForm.ResultLabel.Text)
        End Using
    End Sub

    <Fact>
    Public Sub StartWithOpenSwitchAndNoFileShowsFormWithEmptyPath()
        Dim CloseForm As EventHandler = Sub() If Windows.Forms.Application.OpenForms.Count > 0 Then Windows.Forms.Application.OpenForms(0).Close()
        AddHandler Windows.Forms.Application.Idle, CloseForm
        Try
            Main(New String() {"/Open"})
        Finally
            RemoveHandler Windows.Forms.Application.Idle, CloseForm
        End Try
        Assert.Equal("", InputValue)
    End Sub

    <Fact>
    Public Sub CountsOnlyPageContentRecords()
        ' devmode of 5 bytes, the five page kinds, then the page offset records.
        Dim SpoolFileName As String = WriteSpoolFile(3, 5, 1, 12, 9, 8, 10, 4, 11, 4, 12, 8, 13, 8, 14, 8)
        Assert.Equal(5, New EmfSpoolfileReader().GetTruePageCount(SpoolFileName))
    End Sub
End Class
