' Logs an exception's details to ErrorReport.txt in the current directory, shows them in a
' critical message box, then ignores further reports for about one second after the box is
' dismissed. Disposal does the logging and display. The timer, given a 1000 ms interval in New,
' clears blnHangUp on its first tick and stops itself. Disposal returns at once while either
' blnHangUp or the timer's Enabled is set, so the two together gate reentry.
Imports System.Windows.Forms

''' <summary>
''' 错误处理类
''' </summary>
''' <remarks></remarks>
Public Class Error_Dispose
    ''' <summary>
    ''' Its only job is to end the quiet period after each report.
    ''' </summary>
    Private WithEvents tmr As New System.Windows.Forms.Timer
    ''' <summary>
    ''' True from just before the message box opens until the timer's first tick.
    ''' </summary>
    Private blnHangUp As Boolean = False


    ''' <summary>
    ''' 错误指挥部
    ''' </summary>
    ''' <param name="EXP">系统异常对象</param>
    ''' <param name="ShowWarnInformation">是否弹出窗口报警</param>
    ''' <param name="OtherInfo">需要写入日志的其他数据</param>
    ''' <remarks></remarks>
    Public Sub Disposal(ByVal EXP As Exception, Optional ByVal ShowWarnInformation As Boolean = False, Optional ByVal OtherInfo As String = "")
        Dim iFreeFile As Short

        ' An exception whose message is blank or only spaces is neither logged nor shown.
        If Trim(EXP.Message) = "" Then
            Exit Sub
        End If

        If blnHangUp = True OrElse tmr.Enabled = True Then
            Exit Sub
        End If

        Try

            Dim strFN As String   'dim variables.
            Dim strPath As String
            Dim strSQL As String
            Dim strMsg As String

            ' The log location follows the working directory at call time, so it can move if the
            ' directory changes.
            strPath = CurDir()
            strSQL = "\ErrorReport.txt"
            ' The same file number serves the header write, the entry write and the Finally close.
            iFreeFile = CShort(FreeFile())
            strFN = strPath + strSQL

            '檢查檔案是否存在, 若不存在則新增
            If Dir(strFN) = "" Then
                If Dir(strPath, FileAttribute.Directory) = "" Then
                    MkDir(strPath)
                End If
                ' The banner is written only when the file is first created.
                FileOpen(iFreeFile, strFN, OpenMode.Append)
                PrintLine(iFreeFile, "===================================================")
                PrintLine(iFreeFile, "==================错误日志报告文件=================")
                PrintLine(iFreeFile, "================不要删除、修改此文件===============")
                PrintLine(iFreeFile, "===================================================")
                FileClose(iFreeFile)
            End If
            '打入錯誤訊息
            FileOpen(iFreeFile, strFN, OpenMode.Append)
            PrintLine(iFreeFile, "")
            PrintLine(iFreeFile, "---------- 错误日志 —> " + Format(Now, "yyyy-MM-dd HH:mm:ss") + " --------")
            PrintLine(iFreeFile, "错误信息＝" + EXP.Message)
            ' TargetSite can be Nothing, for example for an exception that was never thrown.
            PrintLine(iFreeFile, "错误过程＝" + If(EXP.TargetSite Is Nothing, "", EXP.TargetSite.Name))
            PrintLine(iFreeFile, "错误模块＝" + If(EXP.TargetSite Is Nothing, "", EXP.TargetSite.DeclaringType.Name))
            PrintLine(iFreeFile, "工程名称＝" + EXP.Source)
            PrintLine(iFreeFile, "跟踪信息＝" + EXP.StackTrace)
            If OtherInfo <> "" Then PrintLine(iFreeFile, "其他信息＝" + OtherInfo)

            strMsg = "操作发生『" + EXP.Message + "』错误" & vbCrLf & vbCrLf & _
            "错误模块『" & EXP.Source & "』" & vbCrLf & _
            "错误过程『" & If(EXP.TargetSite Is Nothing, "", EXP.TargetSite.Name) & "』" & vbCrLf & vbCrLf & _
            "跟踪信息『" & EXP.StackTrace & "』" & vbCrLf & vbCrLf & _
            "技术支持： 示例软件公司" & vbCrLf & vbCrLf & _
            "错误信息已经写入错误日志报告中！"

            ' strSQL is reused here as the message box title.
            strSQL = "不可预期的错误！"
            ' Set before the message box opens, so reports raised while it is shown are dropped.
            blnHangUp = True
            MsgBox(strMsg, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical, strSQL)

            ' Started only after the message box closes, so the quiet second starts when the user
            ' dismisses it.
            tmr.Enabled = True

            ' The Finally block still runs on this exit and closes the log file.
            Exit Sub

        Catch Err As Exception

            MsgBox("系统处理日志报告时发生错误！" & vbCrLf & vbCrLf & _
            "错误描述：" & Err.Message, 48, "◆中央错误处理程序◆")

        Finally
            FileClose(iFreeFile)

        End Try


    End Sub

    ''' <summary>
    ''' 错误处理挂起时间
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        ' This interval is the length of the quiet period.
        tmr.Interval = 1000
    End Sub

    Private Sub tmr_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmr.Tick
        ' Clearing the flag and disabling the timer together reopens reporting and keeps the tick
        ' from repeating.
        blnHangUp = False
        tmr.Enabled = False
    End Sub

End Class
