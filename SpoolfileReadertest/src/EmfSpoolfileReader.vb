' Reads Windows' EMF spool format: a header record, then data records of ulID, cjSize and data
' padded to a multiple of 4 bytes, up to the end of the file.
Public Class EmfSpoolfileReader
    Implements ISpoolfileReaderBase

    ' Counts the page content records: EMRI_METAFILE, EMRI_FORM_METAFILE, EMRI_BW_METAFILE,
    ' EMRI_BW_FORM_METAFILE and EMRI_METAFILE_DATA.
    Public Function GetTruePageCount(ByVal SpoolFileName As String) As Integer Implements ISpoolfileReaderBase.GetTruePageCount
        If Not IO.File.Exists(SpoolFileName) Then Throw New SpoolfileReaderFileNotFoundException
        Dim Pages As Integer = 0
        Using Reader As New IO.BinaryReader(IO.File.OpenRead(SpoolFileName))
            Dim Stream As IO.Stream = Reader.BaseStream
            Reader.ReadUInt32() ' dwVersion
            Stream.Position = Reader.ReadUInt32() ' cjSize of the header record
            Do While Stream.Position < Stream.Length
                Dim ID As UInteger = Reader.ReadUInt32()
                Dim Size As Long = Reader.ReadUInt32()
                Select Case ID
                    Case &H1, &H9, &HA, &HB, &HC
                        Pages += 1
                End Select
                Stream.Position += (Size + 3) And Not 3L
            Loop
        End Using
        Return Pages
    End Function
End Class
