''' <summary>
''' Takes a path from the command line into the shared InputValue, from either "/Open path" or a
''' bare first argument, then shows the test form modally.
''' </summary>
Module Entry
    Public InputValue As String
    Public FileFlag As Boolean
    <STAThread()> _
    Public Sub Main(ByVal Args As String())
        If Args.GetUpperBound(0) < 0 Then
            InputValue = ""
        Else
            Select Case Args(0).CompareTo("/Open")
                Case 0
                    ' A lone "/Open" with nothing after it leaves InputValue empty.
                    If Args.GetUpperBound(0) > 0 Then InputValue = Args(1) Else InputValue = ""
                Case Else
                    InputValue = Args(0)
            End Select
        End If
        Dim MainForm As New SpoolfileReaderTestForm
        MainForm.ShowDialog()
    End Sub
End Module
