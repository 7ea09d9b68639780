' Drives a two-line serial display from button clicks. On Shown the form lists the serial ports,
' selects the saved one or else the first, and sets the port encoding to code page 932. Each send
' opens the port, writes, waits for the output buffer to empty and closes it, so the port is never
' held between clicks. MsgCount is shared by the clear and sales buttons to cycle three sample
' lines.
Imports System.IO.Ports

Public Class frmDemoVfd2002
    ''' <summary>
    ''' Sample index; btnCls resets it to 0, and the sales button advances it before use.
    ''' </summary>
    Dim MsgCount As Integer = 0
    Private Sub frmDemoVfd2002_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Dim FlgFindPort As Boolean = False
        Dim iniPortName As String = My.Settings.iniComPort.Trim().ToUpper()
        For Each portName As String In My.Computer.Ports.SerialPortNames
            cmbComPort.Items.Add(portName)
            ' The saved name was trimmed and upper-cased, and an empty setting never matches.
            If iniPortName.Length > 0 AndAlso portName = iniPortName Then
                FlgFindPort = True
            End If
        Next
        If FlgFindPort Then
            serPort.PortName = iniPortName
            cmbComPort.Text = iniPortName
        Else
            If cmbComPort.Items.Count > 0 Then
                cmbComPort.SelectedIndex = 0
            Else
                MsgBox("シリアルポートが見つかりません。", MsgBoxStyle.Critical)
            End If
        End If
        serPort.Encoding = System.Text.Encoding.GetEncoding(932)
    End Sub

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub SendVfd(mesTxtUpper As String, mesTxtLower As String)
        SendVfd(Chr(&HB) & radj(mesTxtUpper) & Chr(&HB) & vbLf & mesTxtLower)
    End Sub

    Public Function radj(mesTxt As String) As String
        ' Pads with spaces, then cuts: "ABC" becomes ABC plus 17 spaces, and 25 characters keep
        ' only the first 20.
        Return mesTxt.PadRight(20).Substring(0, 20)
    End Function

    Private Sub SendVfd(mesTxt As String)
        Try
            serPort.Open()
            serPort.Write(mesTxt)
        Catch ex As Exception
            MsgBox("シリアル通信エラー", MsgBoxStyle.Critical)
        End Try

        ' Reached even after a failed write; the empty loop blocks the UI thread until
        ' BytesToWrite is 0, so queued bytes go out before Close.
        If serPort.IsOpen Then
            While serPort.BytesToWrite > 0
            End While
            serPort.Close()
        End If
    End Sub

    Private Sub cmbComPort_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbComPort.SelectedIndexChanged
        Try
            serPort.PortName = cmbComPort.Text
            My.Settings.iniComPort = cmbComPort.Text
            My.Settings.Save()
        Catch ex As Exception
            MsgBox("シリアルポート設定エラー", MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub btnInit_Click(sender As Object, e As EventArgs) Handles btnInit.Click
        SendVfd(Chr(&H1B) & "@")
    End Sub

    Private Sub btnCls_Click(sender As Object, e As EventArgs) Handles btnCls.Click
        SendVfd(Chr(&HC))
        MsgCount = 0
    End Sub

    Private Sub btnDispUriage_Click(sender As Object, e As EventArgs) Handles btnDispUriage.Click
        MsgCount += 1
        ' Keeps the count within 0 to 2: from 0, clicks show case 1, then Case Else, then case 0.
        MsgCount = MsgCount Mod 3
        Select Case MsgCount
            Case 0
                SendVfd("ﾄﾏﾄｹﾁｬｯﾌﾟ       \120", "ｹｲ: 3ﾃﾝ      \12,345")
            Case 1
                SendVfd("ｷｬﾍﾞﾂ           \100", "ｹｲ: 1ﾃﾝ       \5,545")
            Case Else
                SendVfd("ﾏｸﾞﾛﾌﾞﾂ       \1,500", "ｹｲ: 1ﾃﾝ      \12,545")
        End Select
    End Sub

    Private Sub btnDispAzukari_Click(sender As Object, e As EventArgs) Handles btnDispAzukari.Click
        SendVfd("ｹｲ   10ﾃﾝ     \8,500", "ｵﾂﾘ:          \1,500")
    End Sub
End Class
