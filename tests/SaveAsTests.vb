Imports System.IO

Public Class SaveAsTests
    Private ReadOnly folder As String = NewFolder()

    ''' <summary>
    ''' Converts a file of three seconds, two messages each, and picks the middle second.
    ''' </summary>
    Public Sub New()
        Dim records As New List(Of Byte())
        For second As Byte = 0 To 2
            records.Add(Header(2026, 5, 6, 10, 0, second))
            records.Add(Data(100, 0, 8, &H100 + second, second))
            records.Add(Data(200, 1, 8, &H200 + second, second))
        Next
        gMsgEndIndex = 0
        gMsgTotalLen = 0
        ' ReadMsg fills the shared message store, and the frmSaveAs methods later read from that
        ' same store.
        Call New frmImport().ReadMsg(WriteDat(Path.Combine(folder, "three.dat"), records))
        ' With six messages read, the range 2 to 4 selects the two messages from second 1, IDs 101
        ' and 201, each with data byte 1.
        gMsgStartIndex = 2
        gMsgEndIndex = 4
    End Sub

    <Fact>
    Sub WritesOnlyThePickedRange()
        Dim form As New frmSaveAs
        Dim txt As String = Path.Combine(folder, "span.txt")
        Dim csv As String = Path.Combine(folder, "span.csv")

        ' Times 100 and 200 appear as 010.0 and 020.0. Both rows carry the 10:00:01 header time.
        Assert.Equal("Save As OK", form.SaveFileTxt(txt))
        Assert.Equal({
            "Date Time                Chanel   ID(HEX)   Type Format Len  Data",
            "2026-05-06 10:00:01 010.0   0        101    0     0     8    01 00 00 00 00 00 00 00 ",
            "2026-05-06 10:00:01 020.0   1        201    0     0     8    01 00 00 00 00 00 00 00 "}, File.ReadAllLines(txt))
        Assert.Equal("Save As OK", form.SaveFileCsv(csv))
        Assert.Equal({
            "Date Time,Chanel,ID(HEX),Type,Format ,Len,D0,D1,D2,D3,D4,D5,D6,D7,",
            "2026-05-06 10:00:01 010.0,0,101,0,0,8,    01 ,00 ,00 ,00 ,00 ,00 ,00 ,00 ,",
            "2026-05-06 10:00:01 020.0,1,201,0,0,8,    01 ,00 ,00 ,00 ,00 ,00 ,00 ,00 ,"}, File.ReadAllLines(csv))
    End Sub
End Class
