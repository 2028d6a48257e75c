' Issues a hard-copy command built from an output-type switch, either by messaging a window found
' under "ICOPY" through the WinAPI wrapper or, when none is found, by launching getHardCopy.bat
' hidden, without waiting, with the same arguments. It also reads a named file's contents through
' the same wrapper by opening a handle and reading from it.
Imports System.Threading
Public Class ICopyProcess

    Private CWinapi As WinAPI


    Public Sub New()
        CWinapi = New WinAPI()
    End Sub
    ''' <summary>
    ''' INSTANTCOPY内の該当帳票をハードコピーする
    ''' </summary>
    ''' <param name="IOutType">印刷方式[0:ラインプリンタ(Windows印刷), 1:XDW出力]</param>
    Public Sub GetHardCopyByIcopy(IOutType As Integer)
        Dim FuncHeader As String = "copy "
        Dim Input1 As String = "-t1 "
        Dim Output As String = ""
        ' IOutType 1 gives "copy -t1 -o1 "; any value other than 0 or 1 leaves Output empty, so no
        ' -o switch is sent.
        If IOutType = 0 Then
            Output = "-o0 "
        ElseIf IOutType = 1 Then
            Output = "-o1 "
        End If

        Dim Arg As String = FuncHeader + Input1 + Output

        Try
            Dim tgtHwnd As Integer
            tgtHwnd = CWinapi.FindWindow("ICOPY")
            System.Threading.Thread.Sleep(500)
            If tgtHwnd = Nothing Then
                Arg = "getHardCopy.bat " + Arg
                Shell(Arg, AppWinStyle.Hide, False, -1)
                Return
            Else
                ' ICopyプロセスへコマンドを送る。
                CWinapi.SendMessage(tgtHwnd, Arg)
            End If
        Catch fne As System.IO.FileNotFoundException
            MsgBox("getHardCopy.batの呼び出しに失敗しました。" & vbCrLf & "サンプルプログラムと同階層にgetHardCopy.batが格納されているか確認してください。",
                   MsgBoxStyle.Critical)
        Catch ex As Exception
            MsgBox("INSTANTCOPYとの連携に失敗しました。", MsgBoxStyle.Critical)
        End Try

    End Sub


    Public Function RoadManual(SFileName As String) As String
        Dim FileHandle As IntPtr
        ' The handle from CreateFile goes straight to ReadFile, whose string is returned.
        FileHandle = CWinapi.CreateFile(SFileName)

        Return CWinapi.ReadFile(FileHandle)
    End Function


End Class
