' Turns a folder of recorded CAN `.dat` files into exported text, CSV or ACS output. The user
' picks a folder, which fills a list with file sizes and estimated frame counts, then checks files
' and a format. Import hands the checked paths, the frame total and the save target to `frmImport`
' through its fields. Save-as then narrows the loaded messages in `gMsg` to an index range by time
' and hands that range to `frmSaveAs`. Both exports go through `ChooseSaveFile`, which leaves its
' results in `frmImport` rather than returning them.
Imports System.IO

Public Class frmCanRec
    ''' <summary>
    ''' Start and end bounds for export by time; they are set from the four date and time pickers on
    ''' each save-as.
    ''' </summary>
    Public gStartDateTime As Date
    Public gEndDateTime As Date
    ''' <summary>
    ''' A CAN message timestamp split into calendar fields. Milliseconds need `UInt16` because
    ''' values past 255 do not fit a `Byte`.
    ''' </summary>
    Public Structure CSTAMP'CAN消息时间戳
        Dim mYear As UInt16
        Dim mMonth As Byte
        Dim mDay As Byte
        Dim mHour As Byte
        Dim mMinute As Byte
        Dim mSecond As Byte
        Dim mMsecond As UInt16

    End Structure
    ''' <summary>
    ''' A single CAN message record. `data()` is a dynamic array, so each message needs its own
    ''' array allocated before bytes are stored.
    ''' </summary>
    Public Structure CMSG
        Dim mTimeStamp As CSTAMP
        Dim ch As Byte  '[bit7] 1->RX 0->TX  [bit6:2] Reserved  [bit1:0] CAN channel
        Dim len As Byte
        Dim fType As Byte 'bit0 帧格式位：1-CAN 0-CANFD
        Dim fFormat As Byte 'bit0-帧类型位：0-标准帧 1-扩展帧
        Dim id As UInt32
        Dim data() As Byte
    End Structure
    Public Sub mInit()
        ' Any `gUI` value other than "en" or "zh" leaves the designer captions unchanged.
        Select Case gUI
            Case "en"
                groupBox1.Text = "Select"
                btnChkNo.Text = "Not All Select"
                Label2.Text = "Select the time to import，support multiple"
                btnChkAll.Text = "All Select"

                Me.ColumnHeader5.Text = "File"
                Me.ColumnHeader6.Text = "Size"
                Me.ColumnHeader7.Text = "Path"

                btnOpenFile.Text = "Explorer..."
                label1.Text = "Open the Storage file root path,or to copy root path:"
                btnImport.Text = "Export data"

                Me.columnHeader1.Text = "File name"
                Me.columnHeader2.Text = "File path"
                Me.columnHeader3.Text = "File size"
                Me.columnHeader4.Text = "CAN frame number"

                Me.TabPage1.Text = "CANRec Data Conversion"

                Me.GroupBox2.Text = "Export data"
                Me.Label3.Text = "Statistics of data records:"

                Me.rdbACS.Text = "CANoe format(ACS)"
                Me.rdbCSV.Text = "Excel format(CSV)"
                Me.rdbTXT.Text = "Text format(TXT)"

                Me.Label7.Text = "Data number:"
                Me.Label5.Text = "End time"
                Me.Label4.Text = "Start time"

                Me.rdbOutput2.Text = "Export by time"
                Me.rdbOutput1.Text = "Export All"

                Me.Label6.Text = "Extract by time"

            Case "zh"
                groupBox1.Text = "选择"
                btnChkNo.Text = "全不选"
                Label2.Text = "请先选择要导入时间，可以多选"
                btnChkAll.Text = "全选"

                Me.ColumnHeader5.Text = "文件"
                Me.ColumnHeader6.Text = "大小"
                Me.ColumnHeader7.Text = "全路径"

                btnOpenFile.Text = "浏览..."
                label1.Text = "打开存储设备存储文件根目录，或者拷贝出来的根目录："
                btnImport.Text = "导出数据"


                Me.columnHeader1.Text = "文件名"
                Me.columnHeader2.Text = "文件路径"
                Me.columnHeader3.Text = "文件大小"
                Me.columnHeader4.Text = "CAN帧数"
                Me.TabPage1.Text = "CANRec数据转换"

                Me.GroupBox2.Text = "导出数据"
                Me.Label3.Text = "数据记录情况统计："
                Me.rdbACS.Text = "CANoe格式(ACS)"
                Me.rdbCSV.Text = "Excel表格(CSV)"
                Me.rdbTXT.Text = "文本格式(TXT)"

                Me.Label7.Text = "数据条数:"
                Me.Label5.Text = "结束时间"
                Me.Label4.Text = "开始时间"

                Me.rdbOutput2.Text = "按时间导出"
                Me.rdbOutput1.Text = "全部导出"

                Me.Label6.Text = "按时间提取"
        End Select


    End Sub

    Private Sub frmCanRec_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        mInit()


        ' All four pickers start at the current moment, so an unchanged time range covers a single
        ' second.
        Me.dtpStartDate.Value() = Now()
        Me.dtpStartTime.Value() = Now()
        Me.dtpEndDate.Value() = Now()
        Me.dtpEndTime.Value() = Now()

        ' Throws if `cmbFileMax` has no items.
        cmbFileMax.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' Scratch state shared by `GetFileInfos`, which rewrites it for each file. `fileinfo` has
    ''' eleven slots, but only the first four become list columns.
    ''' </summary>
    Dim filePath() As String
    Dim fi As FileInfo

    Dim fileinfo(10) As String
    ''' <summary>
    ''' Lists the top-level `*.dat` files in `path`. `Directory.GetFiles` does not search subfolders
    ''' here.
    ''' </summary>
    Public Sub GetFileInfos(ByVal path As String)
        Dim frameCount As String
        Dim Size As String
        Dim allPath As String
        Me.lvDirect.Items.Clear()
        filePath = Directory.GetFiles(path, "*.dat")

        For i As Integer = 0 To filePath.Length - 1
            allPath = filePath(i)
            fi = New System.IO.FileInfo(allPath)
            ' Integer division by 1024 rounds down. A 1000-byte file shows "0KB" and is dropped
            ' from the list below.
            Size = Convert.ToString((fi.Length \ 1024)) + "KB"
            ' Treats each frame as 16 bytes. For example, 3200 bytes gives 200 frames.
            frameCount = Convert.ToString((((fi.Length / 16))))

            ' The column order is name, size, path, frame count. `btnImport_Click` reads
            ' `SubItems(2)` as the path and `SubItems(3)` as the count, so the two must stay in
            ' step.
            fileinfo(0) = fi.Name
            fileinfo(1) = Size
            fileinfo(2) = allPath
            fileinfo(3) = frameCount

            If Size <> "0KB" Then
                Dim mItem As New ListViewItem(fileinfo)
                lvDirect.Items.Add(mItem)
            End If

        Next
    End Sub
    Private Sub btnOpenFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpenFile.Click
        ' The list is cleared before the dialog opens, so cancelling leaves it empty.
        lvDirect.Items.Clear()
        Me.FolderBrowserDialog1.SelectedPath = System.Windows.Forms.Application.StartupPath
        Dim rlt As DialogResult = Me.FolderBrowserDialog1.ShowDialog
        If rlt = DialogResult.OK Then
            Me.txtPath.Text = Me.FolderBrowserDialog1.SelectedPath
            Me.GetFileInfos(Me.txtPath.Text.Trim())

        End If
    End Sub

    ''' <summary>
    ''' Sets up `SaveFileDialog` for the requested format and records the choice in
    ''' `frmImport.fType` and `frmImport.sFileName`. Nothing is returned. If the dialog is
    ''' cancelled, `sFileName` keeps whatever value it held before.
    ''' </summary>
    Public Function ChooseSaveFile(ByVal mType As String) As String

        Select Case mType
            Case "txt"
                Me.SaveFileDialog.Filter = "All files (*.*)|*.*|TXT files (*.txt)|*.txt"
                ' `FilterIndex` is 1-based, so 2 preselects the format-specific filter instead of
                ' "All files".
                Me.SaveFileDialog.FilterIndex = 2
                Me.SaveFileDialog.RestoreDirectory = True
                Me.SaveFileDialog.FileName = ""
                ' "txt" and "txt_2" differ only in `frmImport.back`. The "csv" and "acs" cases
                ' leave `back` as it was.
                frmImport.fType = "txt"
                frmImport.back = False
            Case "csv"
                Me.SaveFileDialog.Filter = "All files (*.*)|*.*|CSV files (*.csv)|*.csv"
                Me.SaveFileDialog.FilterIndex = 2
                Me.SaveFileDialog.RestoreDirectory = True
                Me.SaveFileDialog.FileName = ""
                frmImport.fType = "csv"

            Case "acs"
                Me.SaveFileDialog.Filter = "All files (*.*)|*.*|ACS files (*.acs)|*.acs"
                Me.SaveFileDialog.FilterIndex = 2
                Me.SaveFileDialog.RestoreDirectory = True
                Me.SaveFileDialog.FileName = ""
                frmImport.fType = "acs"
            Case "txt_2"
                Me.SaveFileDialog.Filter = "All files (*.*)|*.*|TXT files (*.txt)|*.txt"
                Me.SaveFileDialog.FilterIndex = 2
                Me.SaveFileDialog.RestoreDirectory = True
                Me.SaveFileDialog.FileName = ""
                frmImport.fType = "txt"
                frmImport.back = True
        End Select
        If System.Windows.Forms.DialogResult.OK = Me.SaveFileDialog.ShowDialog Then
            frmImport.sFileName = Me.SaveFileDialog.FileName
        End If

    End Function

    Private Sub btnImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImport.Click
        Dim m As Integer

        ' `Val` yields 0 for non-numeric combo text.
        gFileSingle = rdbFileNum1.Checked
        gFileMax = Val(cmbFileMax.Text)

        ' Totals are reset so that only the files checked in this run are counted.
        frmImport.gImportTotalLen = 0
        frmImport.ImportFileNum = 0
        For m = 0 To lvDirect.Items.Count - 1
            If lvDirect.Items(m).Checked Then
                ' Adds the estimated frame count of each checked file. The paths fill
                ' `ImportFileName` from index 0 in list order.
                frmImport.gImportTotalLen = frmImport.gImportTotalLen + Val(lvDirect.Items(m).SubItems(3).Text)
                frmImport.ImportFileName(frmImport.ImportFileNum) = lvDirect.Items(m).SubItems(2).Text
                frmImport.ImportFileNum = frmImport.ImportFileNum + 1

            End If

        Next
        If rdbTXT.Checked Then
            ChooseSaveFile("txt")
        ElseIf rdbCSV.Checked Then
            ChooseSaveFile("csv")
        ElseIf rdbACS.Checked Then
            ChooseSaveFile("acs")
        ElseIf Me.rdbTXT_2.Checked Then
            ChooseSaveFile("txt_2")
        End If

        ' Zeroed before the import dialog opens, so the total shown afterwards is whatever that
        ' dialog leaves in it.
        gMsgTotalLen = 0

        If frmImport.ShowDialog() = System.Windows.Forms.DialogResult.Cancel = True Then
            Me.txtView.Text = ""
        Else
            txtView.Text = ""
            txtView.Text += ("Start:" + frmImport.firstStampStr & vbCrLf)
            txtView.Text += ("End:  " + frmImport.endStampStr & vbCrLf)
            txtView.Text += "Total:" + gMsgTotalLen.ToString() + vbCrLf
            labProTime.Text = "0%"
            ProgressBar1.Value() = 0

        End If

    End Sub


    ''' <summary>
    ''' Finds the index range of gMsg that falls within the picked date and time span, asks for a
    ''' save file, then writes that range through frmSaveAs.
    ''' </summary>
    Private Sub btnSaveAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveAs.Click
        Dim i As Long
        Dim timeDate As Date
        Me.labTotal.Text = "0"
        ' Export all uses the exclusive end `gMsgTotalLen`, so the range covers every loaded
        ' message.
        If rdbOutput1.Checked = True Then
            gMsgStartIndex = 0
            gMsgEndIndex = gMsgTotalLen
        Else
            gStartDateTime = "#" + Me.dtpStartDate.Value.ToString("yyyy-MM-dd") + " " + Me.dtpStartTime.Value.ToString("HH:mm:ss") + "#"
            gEndDateTime = "#" + Me.dtpEndDate.Value.ToString("yyyy-MM-dd") + " " + Me.dtpEndTime.Value.ToString("HH:mm:ss") + "#"
            gMsgStartIndex = 0
            gMsgEndIndex = 0

            ' The scan assumes `gMsg` is in time order. The start index counts messages earlier
            ' than the start bound. The end index counts messages up to the first one past the end
            ' bound, giving the half-open range [start, end). With stamps 10:00, 10:01, 10:02 and
            ' 10:03, a start of 10:01 and an end of 10:02 give start 1, end 3, and 2 messages.
            For i = 0 To gMsgTotalLen - 1
                ' Only the first 19 characters of the stamp text are compared, matching the length
                ' of the `yyyy-MM-dd HH:mm:ss` pattern built for the bounds.
                timeDate = "#" + Mid(GetTime(gMsg(i).mTimeStamp), 1, 19) + "#"

                If timeDate < gStartDateTime Then
                    gMsgStartIndex = gMsgStartIndex + 1
                End If
                If timeDate <= gEndDateTime Then
                    gMsgEndIndex = gMsgEndIndex + 1
                Else
                    ' Setting `i` to the total ends the `For` after this pass. The progress code
                    ' below still runs once with `i` at the total, so it shows 100%.
                    i = gMsgTotalLen
                End If
                ' With 100 messages or fewer, the progress bar stays put until it jumps to 100%
                ' after the loop.
                If gMsgTotalLen > 100 Then
                    labProTime.Text = ((i * 100) \ gMsgTotalLen).ToString() + "%"
                    ProgressBar1.Value() = i * 100 \ gMsgTotalLen
                    ' "\" binds tighter than Mod, so this is i Mod (gMsgTotalLen \ 100). With 1000
                    ' messages the label refreshes when i Mod 10 = 0.
                    If (i Mod (gMsgTotalLen) \ 100) = 0 Then
                        If gMsgEndIndex - gMsgStartIndex > 0 Then
                            labTotal.Text() = (gMsgEndIndex - gMsgStartIndex).ToString()
                        End If
                        ' Lets the form repaint the label and bar during a long scan.
                        Application.DoEvents()
                    End If
                End If
            Next
        End If

        labProTime.Text = "100%"
        ProgressBar1.Value() = 100
        labTotal.Text() = (gMsgEndIndex - gMsgStartIndex).ToString()
        If rdbTXT.Checked Then
            ChooseSaveFile("txt")
        ElseIf rdbCSV.Checked Then
            ChooseSaveFile("csv")
        ElseIf rdbACS.Checked Then
            ChooseSaveFile("acs")
        ElseIf Me.rdbTXT_2.Checked Then
            ChooseSaveFile("txt_2")
        End If
        ' `ChooseSaveFile` leaves its result in `frmImport`, so it is copied across to `frmSaveAs`
        ' before that dialog opens.
        frmSaveAs.sFileName = frmImport.sFileName
        frmSaveAs.fType = frmImport.fType
        frmSaveAs.ShowDialog()


    End Sub

    Private Sub btnChkAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChkAll.Click
        Dim i As Integer
        For i = 0 To lvDirect.Items.Count - 1
            lvDirect.Items(i).Checked = True
        Next
    End Sub

    Private Sub btnChkNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChkNo.Click
        Dim i As Integer
        For i = 0 To lvDirect.Items.Count - 1
            lvDirect.Items(i).Checked = False
        Next
    End Sub

    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click

    End Sub

    Private Sub GroupBox3_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroupBox3.Enter

    End Sub

    Private Sub DateTimePicker3_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtpEndTime.ValueChanged

    End Sub


    Private Sub TabPage1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabPage1.Click

    End Sub

    Private Sub rdbOutput1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbOutput1.CheckedChanged
        ' Export all covers every loaded message, so the full count can be shown at once.
        labTotal.Text() = gMsgTotalLen.ToString()
    End Sub

    Private Sub rdbOutput2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbOutput2.CheckedChanged
        ' Reset because the time-based count is only known after save-as scans the messages.
        labTotal.Text() = "0"
    End Sub

    Private Sub rdbFileNum1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbFileNum1.CheckedChanged

        ' `cmbFileMax` is editable only while the single-file option is not selected.
        If rdbFileNum1.Checked = True Then
            cmbFileMax.Enabled = False
        Else
            cmbFileMax.Enabled = True
        End If
    End Sub
End Class
