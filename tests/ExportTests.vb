Imports System.IO

''' <summary>
''' xUnit creates a new instance for each test, so every test writes into its own new temporary
''' folder and the file names below cannot collide between tests.
''' </summary>
Public Class ExportTests
    Private ReadOnly folder As String = NewFolder()

    ''' <summary>
    ''' The first file opens with a data record before its header; the second starts with a header.
    ''' </summary>
    Private Function TwoFiles() As String()
        ' The flags decode as follows: &H88 gives format 1, type 0 and length 8; &H13 gives type
        ' 1, format 0 and length 3; &H8 gives length 8. The time field counts tenths of a
        ' millisecond, so 500 is printed as 050.0 and 1234 as 123.4.
        Return {
            WriteDat(Path.Combine(folder, "a.dat"), {
                Data(500, 1, &H88, &H12345, 1, 2, 3, 4, 5, 6, 7, 8),
                Header(2026, 3, 4, 5, 6, 7),
                Data(1234, 0, &H13, &H201, &HAA, &HBB, &HCC)}),
            WriteDat(Path.Combine(folder, "b.dat"), {
                Header(2026, 3, 4, 5, 7, 0),
                Data(10, 3, &H8, &H7FF, &HFF, 0, 0, 0, 0, 0, 0, &H11)})}
    End Function

    <Fact>
    Sub TxtJoinsFilesIntoOneWithTheirHeaderTimes()
        Dim target As String = Path.Combine(folder, "out.txt")
        Dim f As frmImport = Export("txt", False, target, TwoFiles())

        ' The leading record of a.dat is stamped 05:06:06, one second before the header that
        ' follows it. Rows from b.dat take that file's own header time. The final empty string is
        ' there because the file ends with a line break.
        Assert.Equal({
            "Date Time                Chanel   ID(HEX)   Type Format Len  Data",
            "2026-03-04 05:06:06 050.0   1      12345    0     1     8    01 02 03 04 05 06 07 08 ",
            "2026-03-04 05:06:07 123.4   0        201    1     0     3    AA BB CC 00 00 00 00 00 ",
            "2026-03-04 05:07:00 001.0   3        7FF    0     0     8    FF 00 00 00 00 00 00 11 ",
            ""}, File.ReadAllText(target).Split({vbCrLf}, StringSplitOptions.None))
        ' Only the three data records are counted; the headers are not.
        Assert.Equal(3, gMsgTotalLen)
        Assert.Equal("2026-03-04 05:06:06 050.0", f.firstStampStr)
        Assert.Equal("2026-03-04 05:07:00 001.0", f.endStampStr)
    End Sub

    <Fact>
    Sub CsvJoinsFilesIntoOne()
        Dim target As String = Path.Combine(folder, "out.csv")
        Export("csv", False, target, TwoFiles())

        ' Every data byte is followed by " ,", and D0 is also padded with four leading spaces.
        Assert.Equal({
            "Date Time,Chanel,ID(HEX),Type,Format ,Len,D0,D1,D2,D3,D4,D5,D6,D7,",
            "2026-03-04 05:06:06 050.0,1,12345,0,1,8,    01 ,02 ,03 ,04 ,05 ,06 ,07 ,08 ,",
            "2026-03-04 05:06:07 123.4,0,201,1,0,3,    AA ,BB ,CC ,00 ,00 ,00 ,00 ,00 ,",
            "2026-03-04 05:07:00 001.0,3,7FF,0,0,8,    FF ,00 ,00 ,00 ,00 ,00 ,00 ,11 ,",
            ""}, File.ReadAllText(target).Split({vbCrLf}, StringSplitOptions.None))
    End Sub

    <Fact>
    Sub ReplayableTxtWritesIndexAndTimeDifference()
        Dim target As String = Path.Combine(folder, "out.txt")
        ' Passing back=True selects the replayable layout instead of the plain text layout.
        Export("txt", True, target, TwoFiles())

        ' The index restarts at 00000000 for b.dat. The time column is
        ' seconds.milliseconds.microseconds. The first row shows its own 6 s 50.0 ms. The later
        ' rows show the gap from the previous row: 07.1234 - 06.0500 = 1.0734 s, and 60.0010 -
        ' 07.1234 = 52.8776 s.
        Assert.Equal({
            "     index           time           Name             ID        Type      Format  Len      Data",
            "  00000000         006.050.000            REC          12345        DATA    EXTENDED    8      01 02 03 04 05 06 07 08 ",
            "  00000001         001.073.400            REC            201         RTR    STANDARD    3      AA BB CC 00 00 00 00 00 ",
            "  00000000         052.877.600            REC            7FF        DATA    STANDARD    8      FF 00 00 00 00 00 00 11 ",
            ""}, File.ReadAllText(target).Split({vbCrLf}, StringSplitOptions.None))
    End Sub

    <Fact>
    Sub SeveralFilesSplitAtTheSizeLimit()
        Dim records As New List(Of Byte()) From {Header(2026, 3, 4, 5, 6, 7)}
        For i As Integer = 1 To 30000
            ' Taking i Mod 10000 keeps the time field below one second (10000 tenths of a
            ' millisecond), while the ID makes every row distinct.
            records.Add(Data(i Mod 10000, 0, 8, i, 1, 2, 3, 4, 5, 6, 7, 8))
        Next
        ' Turning gFileSingle off with gFileMax at 1 makes the output split at 1048576 bytes. The
        ' Finally block puts the shared global back for later tests.
        gFileSingle = False
        gFileMax = 1
        Try
            Export("txt", False, Path.Combine(folder, "name.txt"), WriteDat(Path.Combine(folder, "big.dat"), records))
        Finally
            gFileSingle = True
        End Try

        Dim parts As String() = Directory.GetFiles(folder, "name*").OrderBy(Function(p) p).ToArray()
        ' Each part is named after the target, with _1, _2 and so on added before the extension.
        Assert.Equal({"name_1.txt", "name_2.txt", "name_3.txt"}, parts.Select(Function(p) Path.GetFileName(p)))
        For Each part As String In parts.Take(2)
            Assert.InRange(New FileInfo(part).Length, 1048576 - 2000, 1048576 + 2000)
        Next
        ' The parts together hold 30001 lines: 30000 rows plus one line more.
        Assert.Equal(30001, parts.Sum(Function(p) File.ReadAllLines(p).Length))
    End Sub
End Class
