''' <summary>
''' Holds the import dialog's state and work. ImportFileNum and the ImportFileName entries are read
''' by the timer. The dialog then loads each file in turn into the shared gMsg buffer and writes it
''' out as text or CSV. pBreak is the cancel flag that every long loop checks.
''' </summary>
Public Class frmImport
    Public sFileName As String
    Public fType As String
    ''' <summary>
    ''' Set by Cancel_Button_Click. The read and save loops call DoEvents, so a click is handled
    ''' while they run, and they return "Cancel" at their next check of this flag.
    ''' </summary>
    Public pBreak As Boolean = False
    ''' <summary>
    ''' Number of the current output part when output is split into parts. It goes into the "_N"
    ''' name suffix, is set to 1 when the first input file is saved, and goes up by one at each
    ''' rollover.
    ''' </summary>
    Public sFileNameIndex As Integer = 0
    Public gImportTotalLen As Long
    Public ImportFileNum As Integer
    ''' <summary>
    ''' The array has 10001 slots, but Timer1_Tick reads only the first ImportFileNum of them.
    ''' </summary>
    Public ImportFileName(10000) As String

    Private firstStamp As CSTAMP
    Private endStamp As CSTAMP

    Public firstStampStr As String
    Public endStampStr As String

    Public back As Boolean = False

    ''' <summary>
    ''' Counts the characters written to the current part file. It lives outside the save methods,
    ''' so one part keeps filling across several input files until it reaches the size limit. It is
    ''' only counted when output is split.
    ''' </summary>
    Private fileLong As Long = 0

    ''' <summary>
    ''' Second and mMsecond of the previously written message, used for the gap column in the "back"
    ''' text layout. It is not reset between files, so the first gap of a later file is measured
    ''' from the last message of the file before.
    ''' </summary>
    Private oldTime As CSTAMP

    Public Sub mInit()
        ' Any value of GUI other than "en" or "zh" leaves the button captions as they are.
        Select Case GUI
            Case "en"
                Me.OK_Button.Text = "OK"
                Me.Cancel_Button.Text = "Cancel"

            Case "zh"
                Me.OK_Button.Text = "确定"
                Me.Cancel_Button.Text = "取消"
        End Select
    End Sub


    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' OK_Button is enabled only at the end of Timer1_Tick, so a result of OK means the file
        ' loop has finished.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        ' Raising the flag before closing lets any running read or save loop stop at its next
        ' pBreak check.
        pBreak = True
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub

    Private Sub frmImport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        mInit()
        firstStampStr = ""
        endStampStr = ""
        Me.Cancel_Button.Enabled = True
        Me.OK_Button.Enabled = False
        pBreak = False
        labProcess.Text = "1%"
        ProgressBar1.Value = 0
        ' Starting the timer last lets the form show first. The actual import then runs once in
        ' Timer1_Tick.
        Timer1.Enabled = True

    End Sub

    ''' <summary>
    ''' Reads 16-byte records into gMsg, starting at gMsgEndIndex. A record whose first bytes are
    ''' 73, 78, 70 is a time record: it sets the current date and time. Any other record is a
    ''' message stamped with that time plus its own 16-bit sub-second count. Returns "OK", "Cancel"
    ''' or an error text.
    ''' </summary>
    Public Function ReadMsg(ByVal fileName As String) As String
        Dim buff(16) As Byte
        Dim fs As IO.FileStream
        Dim ReadTime As CSTAMP
        fs = IO.File.OpenRead(fileName)

        Dim l As Integer = CInt(fs.Length)
        fs.Read(buff, 0, 16)

        ' If the file opens with a time record, its time is used as is. Otherwise the code first
        ' searches for the first time record, so that messages before it can be stamped.
        If buff(0) = 73 And buff(1) = 78 And buff(2) = 70 Then
            ReadTime.mYear = buff(10) + 2000
            ReadTime.mMonth = buff(11)
            ReadTime.mDay = buff(12)
            ReadTime.mHour = buff(13)
            ReadTime.mMinute = buff(14)
            ReadTime.mSecond = buff(15)
            ReadTime.mMsecond = 0

        Else

            Dim i As Integer
            For i = 0 To l \ 16 - 1
                fs.Read(buff, 0, 16)
                If buff(0) = 73 And buff(1) = 78 And buff(2) = 70 Then
                    ReadTime.mYear = buff(10) + 2000
                    ReadTime.mMonth = buff(11)
                    ReadTime.mDay = buff(12)
                    ReadTime.mHour = buff(13)
                    ReadTime.mMinute = buff(14)
                    ReadTime.mSecond = buff(15)
                    ReadTime.mMsecond = 0
                    Dim minSpan As New TimeSpan(0, 0, 1)
                    Dim tmpTime As New DateTime(ReadTime.mYear, ReadTime.mMonth, ReadTime.mDay, ReadTime.mHour, ReadTime.mMinute, ReadTime.mSecond)
                    ' Messages before the first time record get a stamp one second earlier than
                    ' that record. For example, a first time record of 12:00:05 stamps the earlier
                    ' messages 12:00:04 plus their own sub-second count.
                    tmpTime = tmpTime - minSpan
                    ReadTime.mYear = tmpTime.Year
                    ReadTime.mMonth = tmpTime.Month
                    ReadTime.mDay = tmpTime.Day
                    ReadTime.mHour = tmpTime.Hour
                    ReadTime.mMinute = tmpTime.Minute
                    ReadTime.mSecond = tmpTime.Second
                    ReadTime.mMsecond = 0
                    Exit For

                End If

            Next

            ' A For loop that runs to the end leaves i one past its limit, which is l \ 16. So
            ' this test is true only when no time record was found.
            If i >= l \ 16 Then
                fs.Close()
                Return "File data format error=02!"
            End If
        End If
        '从头读取所有记录到内存
        fs.Seek(0, IO.SeekOrigin.Begin)


        ' Second pass over the whole file from the start. Each whole 16-byte record is handled in
        ' order, and any trailing partial record is ignored.
        For i As Integer = 0 To l \ 16 - 1
            fs.Read(buff, 0, 16)
            If buff(0) = 73 And buff(1) = 78 And buff(2) = 70 Then
                ReadTime.mYear = buff(10) + 2000
                ReadTime.mMonth = buff(11)
                ReadTime.mDay = buff(12)
                ReadTime.mHour = buff(13)
                ReadTime.mMinute = buff(14)
                ReadTime.mSecond = buff(15)
                ReadTime.mMsecond = 0
            Else

                ' Byte 2 is kept as the channel. Any value outside 0 to 3 ends the read as if the
                ' file ended, and still returns "OK".
                If buff(2) >= 0 And buff(2) <= 3 Then
                    ReadTime.mMsecond = buff(0) + buff(1) * 256
                    gMsg(gMsgEndIndex).mTimeStamp = ReadTime
                    gMsg(gMsgEndIndex).ch = buff(2)
                    ' Byte 3 packs three fields: bit 7 is fFormat, bit 4 is fType, and the low
                    ' four bits are len. For example, 152 gives 152 \ 128 mod 2 = 1, then 152 \ 16
                    ' mod 2 = 1, then 152 mod 16 = 8.
                    gMsg(gMsgEndIndex).fFormat = (buff(3) \ (2 ^ 7)) Mod 2
                    gMsg(gMsgEndIndex).fType = (buff(3) \ (2 ^ 4)) Mod 2
                    gMsg(gMsgEndIndex).len = (buff(3) Mod (2 ^ 4))
                    ' A length over 8 or an ID top byte over 31 stops reading. The record is not
                    ' counted, because gMsgEndIndex has not yet been advanced.
                    If gMsg(gMsgEndIndex).len > 8 Then
                        Exit For
                    End If

                    If buff(7) > 31 Then
                        Exit For
                    End If

                    ' Bytes 4 to 7 form the ID with the low byte first. The check above caps it at
                    ' 31 * 2^24 + 2^24 - 1, which is the largest 29-bit value.
                    gMsg(gMsgEndIndex).id = buff(4) + buff(5) * 256 + buff(6) * 256 * 256 + buff(7) * 256 * 256 * 256
                    gMsg(gMsgEndIndex).data = New Byte(7) {}


                    For b As Byte = 0 To 7
                        gMsg(gMsgEndIndex).data(b) = buff(8 + b)
                    Next

                    gMsgEndIndex += 1
                    ' gMsgEndIndex counts messages in this file only, while gMsgTotalLen keeps a
                    ' running total across all files. firstStamp is therefore taken when the
                    ' running total becomes 1.
                    gMsgTotalLen += 1
                Else
                    Exit For
                End If


                If gMsgTotalLen = 1 Then
                    firstStamp = ReadTime
                End If
            End If

            ' Import progress is the running total against gImportTotalLen, so it spans all files.
            ' DoEvents runs about once per 1 percent, and the integer guard keeps the Mod from
            ' dividing by zero.
            If gImportTotalLen / 100 > 0 Then

                labProcess.Text = (CStr((gMsgTotalLen * 100) \ gImportTotalLen)) + "%"
                ProgressBar1.Value = gMsgTotalLen * 100 \ gImportTotalLen

                If gImportTotalLen \ 100 > 0 AndAlso gMsgTotalLen Mod (gImportTotalLen \ 100) = 0 Then
                    System.Windows.Forms.Application.DoEvents()
                End If

            End If

            If pBreak Then
                fs.Close()
                Return "Cancel"
            End If
        Next
        ' The last time seen, whether from a time record or a message, becomes the end time shown
        ' after the import.
        endStamp = ReadTime
        fs.Close()
        Return "OK"
    End Function

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim addend As Boolean = False
        ' The timer is turned off first so the whole import runs only once.
        Timer1.Enabled = False
        '循环读取所有文件，将采集记录添加到全局共享内存里
        For i As Integer = 0 To ImportFileNum - 1
            labFile.Text = ImportFileName(i)
            System.Windows.Forms.Application.DoEvents()
            ' The gMsg buffer is refilled from index 0 for each file and saved before the next
            ' file is read.
            gMsgEndIndex = 0
            Dim tmpStr As String = ReadMsg(ImportFileName(i))
            If tmpStr <> "OK" Then
                MsgBox(tmpStr)
                ' On a read error the loop stops without enabling OK. That leaves Cancel as the
                ' only way to close the dialog.
                Exit Sub
            End If

            '根据读取文件的情况，设置追加还是创建
            If i = 0 Then
                sFileNameIndex = 1
                fileLong = 0
                addend = False
            Else
                addend = True
            End If

            Select Case fType
                Case "txt"
                    labRes.Text = SaveFileTxt(sFileName, addend, back)
                Case "csv"
                    labRes.Text = SaveFileCsv(sFileName, addend)
                ' "acs" and any other type read the files but write nothing.
                Case "acs"
                Case Else

            End Select

            If labRes.Text = "Cancel" Then
                Exit For
            End If
        Next

        firstStampStr = GetTime(firstStamp)
        endStampStr = GetTime(endStamp)

        Me.Cancel_Button.Enabled = False
        labProcess.Text = "100%"
        ProgressBar1.Value = 100
        Me.OK_Button.Enabled = True
    End Sub

    ''' <summary>
    ''' Writes the messages now in gMsg. With back set, each line shows an index, the gap since the
    ''' previous message, and text labels. Otherwise it shows the absolute time and numeric fields.
    ''' Text is gathered in strWrite and written about every 1000 characters.
    ''' </summary>
    Public Function SaveFileTxt(ByVal SaveToFileName As String, ByVal addend As Boolean, ByVal back As Boolean) As String
        gMsgStartIndex = 0
        Dim file As System.IO.StreamWriter
        Dim strWrite As String = ""

        ' A header is added only when a new output is being created, not when appending.
        If addend = False Then
            fileLong = 0
            If back Then
                strWrite += Space(10 - "index".Length) + "index"
                strWrite += Space(15 - "time".Length) + "time"
                strWrite += Space(15 - "name".Length) + "Name"
                strWrite += Space(15 - "ID".Length) + "ID"
                strWrite += Space(12 - "Type".Length) + "Type"
                strWrite += Space(12 - "Format".Length) + "Format"
                strWrite += Space(5 - "Len".Length) + "Len"
                strWrite += Space(6) + "Data"
                strWrite += vbCrLf
            Else
                strWrite += "Date Time" + Space(25 - "Date Time".Length)
                strWrite += "Chanel" + Space(3)
                strWrite += "ID(HEX)" + Space(3)
                strWrite += "Type" + Space(1)
                strWrite += "Format" + Space(1)
                strWrite += "Len" + Space(2)
                strWrite += "Data"

                strWrite += vbCrLf
            End If

        End If

        ' When there is nothing to save, this returns before any file is opened.
        If gMsgTotalLen <= 0 Then
            Return "no data to save"
        End If

        If gFileSingle = True Then
            file = New System.IO.StreamWriter(SaveToFileName, addend, System.Text.Encoding.GetEncoding("gb2312"))
        Else
            ' Split mode replaces the last four characters of the name with "_N.txt". For example,
            ' "log.txt" with part 2 becomes "log_2.txt".
            Dim tmpStr As String = Mid(SaveToFileName, 1, SaveToFileName.Length - 4)
            tmpStr = tmpStr + "_" + sFileNameIndex.ToString + ".txt"
            file = New System.IO.StreamWriter(tmpStr, addend, System.Text.Encoding.GetEncoding("gb2312"))
        End If


        For i As Integer = gMsgStartIndex To gMsgEndIndex - 1

            Dim str = GetTime(gMsg(i).mTimeStamp)
            If back Then
                ' The index restarts at 0 for each input file, because i runs over this file's
                ' part of gMsg.
                strWrite += Space(10 - i.ToString("00000000").Length) + i.ToString("00000000")
                Dim tmpStr As String = ""

                ' The gap since the previous message, in tenths of a millisecond as GetTime reads
                ' mMsecond, written as seconds, milliseconds and microseconds; a smaller second
                ' wraps the minute. For example, 5.9000 followed by 6.1000 gives 000.200.000.
                Dim d As Integer = (CInt(gMsg(i).mTimeStamp.mSecond) - oldTime.mSecond) * 10000 + gMsg(i).mTimeStamp.mMsecond - oldTime.mMsecond
                If d < 0 Then
                    d += 600000
                End If
                tmpStr += String.Format("{0:D3}", d \ 10000)
                tmpStr += "."
                tmpStr += String.Format("{0:D3}", (d Mod 10000) \ 10)

                tmpStr += String.Format(".{0:D3}", (d Mod 10) * 100)

                oldTime.mSecond = gMsg(i).mTimeStamp.mSecond
                oldTime.mMsecond = gMsg(i).mTimeStamp.mMsecond

                strWrite += Space(20 - tmpStr.Length) + tmpStr

                strWrite += Space(15 - "REC".Length) + "REC"
                strWrite += Space(15 - Hex(gMsg(i).id).Length) + Hex(gMsg(i).id)

                ' A zero fType is written as DATA and anything else as RTR. A zero fFormat is
                ' written as STANDARD and anything else as EXTENDED.
                If gMsg(i).fType = 0 Then
                    strWrite += Space(12 - "DATA".Length) + "DATA"
                Else
                    strWrite += Space(12 - "RTR".Length) + "RTR"
                End If

                If gMsg(i).fFormat = 0 Then
                    strWrite += Space(12 - "STANDARD".Length) + "STANDARD"
                Else
                    strWrite += Space(12 - "EXTENDED".Length) + "EXTENDED"
                End If

                strWrite += Space(5 - gMsg(i).len.ToString().Length) + gMsg(i).len.ToString()
                Dim strTmp As String = ""
                ' All 8 data bytes are written whatever len says.
                For j As Integer = 0 To 7
                    strTmp += String.Format("{0:X2} ", gMsg(i).data(j))
                Next

                strWrite += Space(6) + strTmp
                strWrite += vbCrLf
            Else

                strWrite += (str)
                strWrite += Space(3) + gMsg(i).ch.ToString

                strWrite += Space(11 - Hex(gMsg(i).id).Length) + Hex(gMsg(i).id)

                strWrite += Space(4) + (gMsg(i).fType).ToString
                strWrite += Space(5) & gMsg(i).fFormat.ToString
                strWrite += Space(5) & gMsg(i).len.ToString
                strWrite += Space(4)
                For j As Integer = 0 To 7
                    strWrite += String.Format("{0:X2} ", gMsg(i).data(j))
                Next
                strWrite += vbCrLf
            End If


            If strWrite.Length > 1000 Then
                If gFileSingle = False Then
                    fileLong += strWrite.Length

                    ' The limit is gFileMax mebibytes counted in characters; gFileMax = 5 gives
                    ' 5,242,880. The rollover happens before the write, so the pending text starts
                    ' the new part.
                    If fileLong >= gFileMax * 1024 * 1024 Then

                        sFileNameIndex += 1
                        file.Close()
                        Dim tmpStr As String = Mid(SaveToFileName, 1, SaveToFileName.Length - 4)
                        tmpStr = tmpStr + "_" + sFileNameIndex.ToString + ".txt"
                        ' The new part is opened with the same addend flag, so while the first
                        ' input file is being saved a fresh part is created.
                        file = New System.IO.StreamWriter(tmpStr, addend, System.Text.Encoding.GetEncoding("gb2312"))
                        fileLong = 0
                    End If
                End If
                file.Write(strWrite)
                strWrite = ""

                ' Write progress is measured against this file's messages only.
                LabWrite.Text = CStr(((i - gMsgStartIndex) * 100 \ (gMsgEndIndex - gMsgStartIndex))) + "%"

                ProgressBarWrite.Value = (i - gMsgStartIndex) * 100 \ (gMsgEndIndex - gMsgStartIndex)

            End If

            ' DoEvents runs about every 1 percent of messages, and the guard keeps the divisor at
            ' least 1.
            If gMsgEndIndex \ 100 > 0 Then
                If i Mod (gMsgEndIndex \ 100) = 0 Then
                    System.Windows.Forms.Application.DoEvents()
                End If
            End If

            ' On cancel, text still held in strWrite is not written.
            If pBreak Then
                file.Close()
                Return "Cancel"
            End If

        Next

        LabWrite.Text = "100%"
        ProgressBarWrite.Value = 100

        ' Writes whatever text is left over after the last full chunk.
        file.Write(strWrite)
        file.Close()

        Return "Save As OK"
    End Function

    ''' <summary>
    ''' Same buffered, size-split writing as SaveFileTxt, but with comma-separated fields. It
    ''' neither reads nor updates oldTime, and it does not reset fileLong.
    ''' </summary>
    Public Function SaveFileCsv(ByVal SaveToFileName As String, ByVal addend As Boolean) As String
        gMsgStartIndex = 0
        Dim file As System.IO.StreamWriter
        Dim strWrite As String = ""

        If addend = False Then
            strWrite += "Date Time,"
            strWrite += "Chanel,"
            strWrite += "ID(HEX),"
            strWrite += "Type,"
            strWrite += "Format" + Space(1) + ","
            strWrite += "Len,"
            strWrite += "D0,"
            strWrite += "D1,"
            strWrite += "D2,"
            strWrite += "D3,"
            strWrite += "D4,"
            strWrite += "D5,"
            strWrite += "D6,"
            strWrite += "D7,"
            strWrite += vbCrLf
        End If


        ' The file is opened before the empty-data check. So even a run with no data creates or
        ' appends to the output file.
        If gFileSingle = True Then
            file = New System.IO.StreamWriter(SaveToFileName, addend, System.Text.Encoding.GetEncoding("gb2312"))
        Else
            Dim tmpStr As String = Mid(SaveToFileName, 1, SaveToFileName.Length - 4)
            tmpStr = tmpStr + "_" + sFileNameIndex.ToString + ".csv"
            file = New System.IO.StreamWriter(tmpStr, addend, System.Text.Encoding.GetEncoding("gb2312"))
        End If

        If gMsgTotalLen <= 0 Then
            file.Close()
            Return "no data to save"
        End If

        For i As Integer = gMsgStartIndex To gMsgEndIndex - 1

            Dim str = GetTime(gMsg(i).mTimeStamp)
            strWrite += (str) + ","
            strWrite += gMsg(i).ch.ToString + ","

            strWrite = strWrite + Hex(gMsg(i).id) + ","

            strWrite += (gMsg(i).fType).ToString + ","
            strWrite += gMsg(i).fFormat.ToString + ","
            strWrite += gMsg(i).len.ToString + ","
            ' Space(4) puts four leading spaces in the D0 field. Each data byte is written as two
            ' hex digits and a space before its comma.
            strWrite += Space(4)
            For j As Integer = 0 To 7
                strWrite += String.Format("{0:X2} ", gMsg(i).data(j)) + ","
            Next
            strWrite += vbCrLf

            If strWrite.Length > 1000 Then
                If gFileSingle = False Then
                    fileLong += strWrite.Length

                    If fileLong >= gFileMax * 1024 * 1024 Then

                        sFileNameIndex += 1
                        file.Close()
                        Dim tmpStr As String = Mid(SaveToFileName, 1, SaveToFileName.Length - 4)
                        tmpStr = tmpStr + "_" + sFileNameIndex.ToString + ".csv"
                        file = New System.IO.StreamWriter(tmpStr, addend, System.Text.Encoding.GetEncoding("gb2312"))
                        fileLong = 0
                    End If
                End If
                file.Write(strWrite)
                strWrite = ""

                LabWrite.Text = CStr(((i - gMsgStartIndex) * 100 \ (gMsgEndIndex - gMsgStartIndex))) + "%"

                ProgressBarWrite.Value = (i - gMsgStartIndex) * 100 \ (gMsgEndIndex - gMsgStartIndex)

            End If

            ' Any count over 100 makes gMsgEndIndex \ 100 at least 1, so the Mod is always valid.
            If gMsgEndIndex > 100 Then
                If i Mod (gMsgEndIndex \ 100) = 0 Then
                    System.Windows.Forms.Application.DoEvents()
                End If
            End If

            If pBreak Then
                file.Close()
                Return "Cancel"
            End If
        Next

        LabWrite.Text = "100%"
        ProgressBarWrite.Value = 100

        ' Writes whatever text is left over after the last full chunk, then closes the file.
        file.Write(strWrite)
        file.Close()

        Return "Save As OK"
    End Function
End Class
