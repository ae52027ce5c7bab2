' Pings the host named by the command-line argument, retrying after five-second waits until a
' reply succeeds or retries run out, then prints the argument with the result text kept in
' m_strRET.
Option Strict On

Imports System.Net.NetworkInformation

Module chkPingPongPangC
    '　　　プロジェクトのプロパティ
    '　　　「アプリケーション」コマンドダックスで
    '　　　　出力の種類：コンソールアプリケーション
    '               スタートアップオブジェクト：ZenvaVex.Console.chkPingPongPangC
    '    を指定

    Private m_strRET As String

    Public Sub Main()
        Dim intRETRYCNT As Integer = 0
        Dim blnRTN As Boolean
        m_strRET = ""
        Try
            blnRTN = mfnc_blnPing(Command)
            Do Until blnRTN = True
                ' The count is checked before each wait, so at most five pings run: the first plus
                ' four retries.
                If intRETRYCNT > 3 Then
                    m_strRET = "接続失敗"
                    Exit Do
                End If
                msub_Wait(5)
                blnRTN = mfnc_blnPing(Command)
                intRETRYCNT += 1
            Loop
        Catch ex As Exception
            ' Any exception, such as Ping.Send rejecting the address, replaces the result text.
            m_strRET = "処理失敗"
        End Try

        System.Console.WriteLine(Command & "：" & m_strRET)
    End Sub

    Private Function mfnc_blnPing(ByVal strIpAddress As String) As Boolean
        mfnc_blnPing = False
        Dim AdrPing As New Ping()
        Dim PingReply As PingReply = AdrPing.Send(strIpAddress)
        If PingReply.Status = IPStatus.Success Then
            mfnc_blnPing = True
            m_strRET = "接続成功"
        End If
        AdrPing.Dispose()
    End Function

    ''' <summary>
    ''' Spins on the clock without sleeping until intSec seconds have passed.
    ''' </summary>
    Private Sub msub_Wait(ByVal intSec As Integer)
        Dim t1 As DateTime
        Dim t2 As DateTime
        ' 現在の時刻をt1に代入
        t1 = Now
        ' intSec秒加算したものをt2に代入
        t2 = DateAdd(DateInterval.Second, intSec, t1)
        ' intSec秒経つまでループ
        Do While t2 > Now
        Loop
    End Sub
End Module
