' Exports a range of message records to a "txt", "csv" or "acs" file while showing progress and
' allowing cancel. The caller sets sFileName and fType, then shows the form. Load resets state and
' starts Timer1, whose first tick picks the writer by fType. Each writer walks gMsgStartIndex to
' gMsgEndIndex - 1 and buffers lines, flushing and updating progress past 1000 characters. It
' calls DoEvents so a Cancel click can set _Break, which the loop checks after each record, and
' the returned status text lands in labRes.
Option Strict Off
Option Explicit On

Imports System.Windows.Forms

Public Class frmSaveAs
    ''' <summary>
    ''' Both must be set before the form loads. fType is matched against "txt", "csv" and "acs"; any
    ''' other value runs no export, leaving labRes at its initial text with OK disabled.
    ''' </summary>
    Public sFileName As String
    Public fType As String
    ''' <summary>
    ''' Raised by Cancel and polled by the export loops after each record; Load clears it so a
    ''' reused form starts fresh.
    ''' </summary>
    Dim _Break As Boolean = False

    ''' <summary>
    ''' Any GUI value other than "en" or "zh" leaves the designer's captions unchanged.
    ''' </summary>
    Sub mInit()
        Select Case CANRecTools.GUI
            Case "en"
                OK_Button.Text = "OK"
                Cancel_Button.Text = "Cancel"
                Label1.Text = "Save file name:"
                Label2.Text = "Save record number:"
            Case "zh"
                OK_Button.Text = "确定"
                Cancel_Button.Text = "取消"
                Label1.Text = "写入文件名:"
                Label2.Text = "写入记录总数:"
        End Select
    End Sub
    ''' <summary>
    ''' Load disables this button and only a completed export enables it, so OK follows a full save.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK

        Me.Close()
    End Sub

    ''' <summary>
    ''' During an export this runs inside DoEvents; the loop sees _Break at its next check, closes
    ''' the file and returns "Cancel".
    ''' </summary>
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        _Break = True
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Deferring the export to Timer1 lets Load return so the dialog is shown before the blocking
    ''' loop starts. labTotal is end minus start, the number of records the loop writes.
    ''' </summary>
    Private Sub frmSaveAs_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        mInit()
        _Break = False
        labFile.Text = sFileName
        labRes.Text = "Save As Processing"
        Me.Cancel_Button.Enabled = True
        Me.OK_Button.Enabled = False
        labProcess.Text = "1%"
        ProgressBar1.Value = 0
        labTotal.Text = (CANRecTools.gMsgEndIndex - CANRecTools.gMsgStartIndex).ToString()
        Timer1.Enabled = True
    End Sub

    ''' <summary>
    ''' Builds a fixed-width header, then one line per record; the returned string is the status
    ''' shown in labRes: "Save As OK", "Cancel" or "no data to save".
    ''' </summary>
    Public Function SaveFileTxt(ByVal SaveToFileName As String) As String
        Dim strWrite As String = ""
        strWrite = strWrite & "Date Time" & Space(25 - "Date Time".Length)
        strWrite = strWrite & "Chanel" & Space(3)
        strWrite = strWrite & "ID(HEX)" & Space(3)
        strWrite = strWrite & "Type" & Space(1)
        strWrite = strWrite & "Format" & Space(1)
        strWrite = strWrite & "Len" & Space(2)
        strWrite = strWrite & "Data"
        strWrite = strWrite & vbCrLf
        ' The file is created or truncated before the emptiness check, so a call with no records
        ' still leaves an empty file; text is encoded as GB2312.
        Dim sw As New System.IO.StreamWriter(SaveToFileName, False, System.Text.Encoding.GetEncoding("gb2312"))
        ' Emptiness is judged by gMsgTotalLen, while the rows written come from the start and end
        ' indexes.
        If gMsgTotalLen > 0 Then
            Dim i As Integer
            For i = CANRecTools.gMsgStartIndex To CANRecTools.gMsgEndIndex - 1
                Dim st As String = CANRecTools.GetTime(gMsg(i).mTimeStamp)
                strWrite = strWrite & st
                strWrite = strWrite & Space(3) & gMsg(i).ch.ToString()

                ' Right-aligns the hex ID in an 11-character field: &H18FF1234 has 8 digits, so 3
                ' spaces come first.
                strWrite = strWrite & Space(11 - (Hex(gMsg(i).id)).Length) & Hex(gMsg(i).id)
                strWrite = strWrite & Space(4) & gMsg(i).fType.ToString()
                strWrite = strWrite & Space(5) & gMsg(i).fFormat.ToString()
                strWrite = strWrite & Space(5) & gMsg(i).len.ToString()
                strWrite = strWrite & Space(4)
                Dim j As Integer
                ' All eight data bytes are written whatever len says, so each record's data array
                ' needs at least eight elements.
                For j = 0 To 7
                    strWrite = strWrite & String.Format("{0:X2} ", gMsg(i).data(j))
                Next
                strWrite = strWrite & vbCrLf
                ' Flushes once the buffer passes 1000 characters, so the header goes out with the
                ' first flush. Progress uses integer division: start 0, end 2000, i 500 gives 25%.
                If strWrite.Length > 1000 Then

                    sw.Write(strWrite)
                    strWrite = ""

                    Me.labProcess.Text = ((i - gMsgStartIndex) * 100 \ (gMsgEndIndex - gMsgStartIndex)).ToString() & "%"
                    ProgressBar1.Value = (i - gMsgStartIndex) * 100 \ (gMsgEndIndex - gMsgStartIndex)
                End If
                ' With fewer than 100 records DoEvents runs on every record; otherwise when i is a
                ' multiple of total \ 100, e.g. every 50th index for 5000. OrElse skips the Mod
                ' when total \ 100 would be zero.
                If gMsgTotalLen < 100 OrElse i Mod ((gMsgTotalLen) \ 100) = 0 Then
                    System.Windows.Forms.Application.DoEvents()
                End If
                ' On cancel the buffered, unflushed lines are dropped; the file keeps only what
                ' was already written.
                If _Break Then
                    sw.Close()
                    SaveFileTxt = "Cancel"
                    Exit Function
                End If
            Next
            ' After a full pass Cancel is disabled and OK enabled; the remaining buffer is written
            ' just below.
            Me.Cancel_Button.Enabled = False
            Me.labProcess.Text = "100%"
            ProgressBar1.Value = 100
            Me.OK_Button.Enabled = True
        Else
            sw.Close()
            SaveFileTxt = "no data to save"
            Exit Function
        End If
        sw.Write(strWrite)

        sw.Close()

        SaveFileTxt = "Save As OK"
    End Function

    ''' <summary>
    ''' Same loop, buffering, progress and cancel handling as SaveFileTxt, but comma-separated: the
    ''' ID is unpadded, the D0 cell starts with four spaces, every data cell is a hex byte plus a
    ''' space, and rows end with a comma matching the header's comma after D7.
    ''' </summary>
    Public Function SaveFileCsv(ByVal SaveToFileName As String) As String
        Dim strWrite As String = ""
        strWrite = strWrite & "Date Time" & ","
        strWrite = strWrite & "Chanel" & ","
        strWrite = strWrite & "ID(HEX)" & ","
        strWrite = strWrite & "Type" & ","
        strWrite = strWrite & "Format" & Space(1) & ","
        strWrite = strWrite & "Len" & ","
        strWrite = strWrite & "D0" & ","
        strWrite = strWrite & "D1" & ","
        strWrite = strWrite & "D2" & ","
        strWrite = strWrite & "D3" & ","
        strWrite = strWrite & "D4" & ","
        strWrite = strWrite & "D5" & ","
        strWrite = strWrite & "D6" & ","
        strWrite = strWrite & "D7" & ","
        strWrite = strWrite & vbCrLf

        ' Same overwrite and GB2312 behaviour as the text export, including an empty file when
        ' there are no records.
        Dim sw As New System.IO.StreamWriter(SaveToFileName, False, System.Text.Encoding.GetEncoding("gb2312"))
        If gMsgTotalLen > 0 Then
            Dim i As Integer
            For i = CANRecTools.gMsgStartIndex To CANRecTools.gMsgEndIndex - 1
                Dim st As String = CANRecTools.GetTime(gMsg(i).mTimeStamp)
                strWrite = strWrite & st & ","
                strWrite = strWrite & gMsg(i).ch.ToString() & ","
                strWrite = strWrite & Hex(gMsg(i).id) & ","
                strWrite = strWrite & gMsg(i).fType.ToString() & ","
                strWrite = strWrite & gMsg(i).fFormat.ToString() & ","
                strWrite = strWrite & gMsg(i).len.ToString() & ","

                strWrite = strWrite & Space(4)
                Dim j As Integer
                For j = 0 To 7
                    strWrite = strWrite & String.Format("{0:X2} ", gMsg(i).data(j)) & ","
                Next
                strWrite = strWrite & vbCrLf
                If strWrite.Length > 1000 Then
                    sw.Write(strWrite)
                    strWrite = ""
                    Me.labProcess.Text = ((i - gMsgStartIndex) * 100 \ (gMsgEndIndex - gMsgStartIndex)).ToString() & "%"
                    ProgressBar1.Value = (i - gMsgStartIndex) * 100 \ (gMsgEndIndex - gMsgStartIndex)
                End If

                If gMsgTotalLen < 100 OrElse i Mod ((gMsgTotalLen) \ 100) = 0 Then
                    System.Windows.Forms.Application.DoEvents()
                End If
                If _Break Then
                    sw.Close()
                    SaveFileCsv = "Cancel"
                    Exit Function
                End If
            Next
            Me.Cancel_Button.Enabled = False
            Me.labProcess.Text = "100%"
            ProgressBar1.Value = 100
            Me.OK_Button.Enabled = True
        Else
            sw.Close()
            SaveFileCsv = "no data to save"
            Exit Function
        End If
        sw.Write(strWrite)
        sw.Close()
        SaveFileCsv = "Save As OK"
    End Function
    ''' <summary>
    ''' Produces output identical to SaveFileTxt, header and fixed-width rows alike; choosing "acs"
    ''' only changes which function runs.
    ''' </summary>
    Public Function SaveFileAcs(ByVal SaveToFileName As String) As String
        Dim strWrite As String = ""
        strWrite = strWrite & "Date Time" & Space(25 - "Date Time".Length)
        strWrite = strWrite & "Chanel" & Space(3)
        strWrite = strWrite & "ID(HEX)" & Space(3)
        strWrite = strWrite & "Type" & Space(1)
        strWrite = strWrite & "Format" & Space(1)
        strWrite = strWrite & "Len" & Space(2)
        strWrite = strWrite & "Data"
        strWrite = strWrite & vbCrLf
        Dim sw As New System.IO.StreamWriter(SaveToFileName, False, System.Text.Encoding.GetEncoding("gb2312"))
        If gMsgTotalLen > 0 Then
            Dim i As Integer
            For i = CANRecTools.gMsgStartIndex To CANRecTools.gMsgEndIndex - 1
                Dim st As String = CANRecTools.GetTime(gMsg(i).mTimeStamp)
                strWrite = strWrite & st
                strWrite = strWrite & Space(3) & gMsg(i).ch.ToString()

                strWrite = strWrite & Space(11 - (Hex(gMsg(i).id)).Length) & Hex(gMsg(i).id)
                strWrite = strWrite & Space(4) & gMsg(i).fType.ToString()
                strWrite = strWrite & Space(5) & gMsg(i).fFormat.ToString()
                strWrite = strWrite & Space(5) & gMsg(i).len.ToString()
                strWrite = strWrite & Space(4)
                Dim j As Integer
                For j = 0 To 7
                    strWrite = strWrite & String.Format("{0:X2} ", gMsg(i).data(j))
                Next
                strWrite = strWrite & vbCrLf
                If strWrite.Length > 1000 Then

                    sw.Write(strWrite)
                    strWrite = ""

                    Me.labProcess.Text = ((i - gMsgStartIndex) * 100 \ (gMsgEndIndex - gMsgStartIndex)).ToString() & "%"
                    ProgressBar1.Value = (i - gMsgStartIndex) * 100 \ (gMsgEndIndex - gMsgStartIndex)
                End If
                If gMsgTotalLen < 100 OrElse i Mod ((gMsgTotalLen) \ 100) = 0 Then
                    System.Windows.Forms.Application.DoEvents()
                End If
                If _Break Then
                    sw.Close()
                    SaveFileAcs = "Cancel"
                    Exit Function
                End If
            Next
            Me.Cancel_Button.Enabled = False
            Me.labProcess.Text = "100%"
            ProgressBar1.Value = 100
            Me.OK_Button.Enabled = True
        Else
            sw.Close()
            SaveFileAcs = "no data to save"
            Exit Function
        End If

        sw.Write(strWrite)

        sw.Close()

        SaveFileAcs = "Save As OK"
    End Function

    ''' <summary>
    ''' The timer is disabled first so it fires only once; otherwise a tick delivered during the
    ''' export's DoEvents calls would start a second export over the same file.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        Select Case fType
            Case "txt"
                Me.labRes.Text = SaveFileTxt(sFileName)
            Case "csv"
                Me.labRes.Text = SaveFileCsv(sFileName)
            Case "acs"
                Me.labRes.Text = SaveFileAcs(sFileName)
        End Select

    End Sub

    Private Sub labProcess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles labProcess.Click

    End Sub

End Class
