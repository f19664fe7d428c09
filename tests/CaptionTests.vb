Imports System.Collections.ObjectModel
Imports Microsoft.VisualBasic.ApplicationServices

Public Class CaptionTests
    ''' <summary>
    ''' Runs the start's Startup handler with the given command line.
    ''' </summary>
    Private Shared Sub Start(ByVal ParamArray args() As String)
        Dim app As New Global.CANRecTools.My.MyApplication
        CallPrivate(app, "MyApplication_Startup", app, New StartupEventArgs(New ReadOnlyCollection(Of String)(args)))
    End Sub

    ''' <summary>
    ''' The captions each form's mInit sets when it loads.
    ''' </summary>
    Private Shared Function Captions() As String()
        Dim main As New frmCanRec
        Dim import As New frmImport
        Dim saveAs As New frmSaveAs
        main.mInit()
        import.mInit()
        saveAs.mInit()
        Return {PrivateControl(main, "btnImport").Text, import.OK_Button.Text, saveAs.Label1.Text}
    End Function

    <Fact>
    Sub FirstArgumentPicksTheCaptions()
        Try
            Start("en")
            Assert.Equal({"Export data", "OK", "Save file name:"}, Captions())
            Start("zh")
            Assert.Equal({"导出数据", "确定", "写入文件名:"}, Captions())
        Finally
            GUI = "zh"
        End Try
    End Sub
End Class
