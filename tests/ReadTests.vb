Imports System.IO

Public Class ReadTests
    Private ReadOnly folder As String = NewFolder()
    Private ReadOnly form As New frmImport

    Public Sub New()
        ' Both counters are shared globals, so they are reset before each test.
        gMsgEndIndex = 0
        gMsgTotalLen = 0
    End Sub

    Private Function Dat(ByVal ParamArray records()() As Byte) As String
        Return WriteDat(Path.Combine(folder, Path.GetRandomFileName() & ".dat"), records)
    End Function

    <Fact>
    Sub BadRecordEndsTheRead()
        ' The three bad records are a length nibble of 9, an ID with bit 29 set, and channel 4. In
        ' each case the read still returns "OK", but it stops after the single good record before
        ' it.
        For Each bad As Byte() In {Data(2, 0, &H9, 1), Data(2, 0, 8, &H20000000UI), Data(2, 4, 8, 1)}
            gMsgEndIndex = 0
            Assert.Equal("OK", form.ReadMsg(Dat(Header(2026, 1, 2, 3, 4, 5), Data(1, 0, 8, 1), bad, Data(3, 0, 8, 1))))
            Assert.Equal(1, gMsgEndIndex)
        Next
    End Sub

    <Fact>
    Sub FileWithoutTimeHeaderIsRefused()
        ' A file with no time header is rejected with error 02 and leaves both counters at zero.
        Assert.Equal("File data format error=02!", form.ReadMsg(Dat(Data(1, 0, 8, 1), Data(2, 0, 8, 1))))
        Assert.Equal(0, gMsgEndIndex)
        Assert.Equal(0, gMsgTotalLen)
    End Sub

    <Fact>
    Sub NothingReadIsNotSaved()
        Dim target As String = Path.Combine(folder, "out.txt")
        ' When nothing has been read, no output file is created.
        Assert.Equal("no data to save", form.SaveFileTxt(target, False, False))
        Assert.False(File.Exists(target))
    End Sub

    <Fact>
    Sub BreakCancelsReadAndSave()
        Dim file As String = Dat(Header(2026, 1, 2, 3, 4, 5), Data(1, 0, 8, 1))
        Assert.Equal("OK", form.ReadMsg(file))
        ' Once pBreak is set, both saving and reading return "Cancel".
        form.pBreak = True
        Assert.Equal("Cancel", form.SaveFileTxt(Path.Combine(folder, "out.txt"), False, False))
        Assert.Equal("Cancel", form.ReadMsg(file))
    End Sub
End Class
