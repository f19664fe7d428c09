<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImport
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.OK_Button = New System.Windows.Forms.Button
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.labProcess = New System.Windows.Forms.Label
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.labFile = New System.Windows.Forms.Label
        Me.LabWrite = New System.Windows.Forms.Label
        Me.ProgressBarWrite = New System.Windows.Forms.ProgressBar
        Me.labRes = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(287, 127)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 21)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "确定"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(195, 127)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 21)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "取消"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(42, 81)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(381, 23)
        Me.ProgressBar1.TabIndex = 1
        '
        'labProcess
        '
        Me.labProcess.AutoSize = True
        Me.labProcess.Location = New System.Drawing.Point(429, 88)
        Me.labProcess.Name = "labProcess"
        Me.labProcess.Size = New System.Drawing.Size(17, 12)
        Me.labProcess.TabIndex = 2
        Me.labProcess.Text = "0%"
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'labFile
        '
        Me.labFile.AutoSize = True
        Me.labFile.Location = New System.Drawing.Point(40, 22)
        Me.labFile.Name = "labFile"
        Me.labFile.Size = New System.Drawing.Size(17, 12)
        Me.labFile.TabIndex = 3
        Me.labFile.Text = "--"
        '
        'LabWrite
        '
        Me.LabWrite.AutoSize = True
        Me.LabWrite.Location = New System.Drawing.Point(429, 60)
        Me.LabWrite.Name = "LabWrite"
        Me.LabWrite.Size = New System.Drawing.Size(17, 12)
        Me.LabWrite.TabIndex = 7
        Me.LabWrite.Text = "0%"
        '
        'ProgressBarWrite
        '
        Me.ProgressBarWrite.Location = New System.Drawing.Point(42, 52)
        Me.ProgressBarWrite.Name = "ProgressBarWrite"
        Me.ProgressBarWrite.Size = New System.Drawing.Size(381, 23)
        Me.ProgressBarWrite.TabIndex = 6
        '
        'labRes
        '
        Me.labRes.AutoSize = True
        Me.labRes.Location = New System.Drawing.Point(40, 172)
        Me.labRes.Name = "labRes"
        Me.labRes.Size = New System.Drawing.Size(17, 12)
        Me.labRes.TabIndex = 8
        Me.labRes.Text = "--"
        Me.labRes.Visible = False
        '
        'frmImport
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(547, 193)
        Me.Controls.Add(Me.labRes)
        Me.Controls.Add(Me.LabWrite)
        Me.Controls.Add(Me.ProgressBarWrite)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.labFile)
        Me.Controls.Add(Me.labProcess)
        Me.Controls.Add(Me.ProgressBar1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmImport"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Process"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents labProcess As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents labFile As System.Windows.Forms.Label
    Friend WithEvents LabWrite As System.Windows.Forms.Label
    Friend WithEvents ProgressBarWrite As System.Windows.Forms.ProgressBar
    Friend WithEvents labRes As System.Windows.Forms.Label

End Class
