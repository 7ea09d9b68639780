Imports System.IO
Imports System.IO.Ports
Imports System.Text
Imports System.Threading
Imports System.Windows.Forms
Imports Xunit

' Drives frmDemoVfd2002 as a user does, under stubs/with-vfd: the display's bytes reach $VFD_OUT.
Public Class FormTests
    ''' <summary>
    ''' VFD_PORT names the serial port that OnDisplay selects, and VFD_OUT is the file whose growth
    ''' AssertSends watches for the bytes the display receives.
    ''' </summary>
    Private ReadOnly Port As String = Environment.GetEnvironmentVariable("VFD_PORT")
    Private ReadOnly Out As String = Environment.GetEnvironmentVariable("VFD_OUT")

    ' The form, shown as at a first start, with no port saved.
    Private Shared Function Shown() As frmDemoVfd2002
        ' Clearing and saving iniComPort before the form is built makes every test start with no
        ' saved port, so a port saved by an earlier test does not carry over; tests later call
        ' Reload to read back what the form saved.
        DemoVfd2002E.My.Settings.iniComPort = ""
        DemoVfd2002E.My.Settings.Save()
        Dim form As New frmDemoVfd2002()
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    ' The form, shown, with the stand-in's port chosen in 送信先.
    Private Function OnDisplay() As frmDemoVfd2002
        Dim form = Shown()
        ' The selection change is what routes the form's output to Port: the port tests show that
        ' changing the selection sets serPort.PortName and saves it.
        form.cmbComPort.SelectedItem = Port
        Return form
    End Function

    ' Clicks the button and checks that exactly these characters reach the display, in code page 932.
    Private Sub AssertSends(button As Button, expected As String)
        Dim want = Encoding.GetEncoding(932).GetBytes(expected)
        ' Only bytes added after this length are compared, so output from earlier clicks or
        ' earlier tests is ignored.
        Dim before = New FileInfo(Out).Length
        button.PerformClick()
        ' This polls every 20 ms until the file has grown by want.Length bytes or 10 seconds have
        ' passed. For example, ESC @ is two bytes in code page 932, so the loop waits for two more
        ' bytes. The 100 ms sleep afterwards lets any surplus bytes arrive, so that output longer
        ' than expected also fails.
        Dim deadline = DateTime.Now.AddSeconds(10)
        While New FileInfo(Out).Length < before + want.Length AndAlso DateTime.Now < deadline
            Thread.Sleep(20)
        End While
        Thread.Sleep(100)
        Dim all = File.ReadAllBytes(Out)
        ' If the deadline passed with too few bytes, the failure shows up here and not in the
        ' loop.
        Assert.Equal(want, all.Skip(CInt(before)).ToArray())
    End Sub

    Private Shared Function Message(upper As String, lower As String) As String
        ' The result is character 0x0B, the upper text, 0x0B again, a line feed, and then the
        ' lower text.
        Return Chr(&HB) & upper & Chr(&HB) & vbLf & lower
    End Function

    ' The first message of the sales cycle.
    Private Shared ReadOnly Cabbage As String = Message("ｷｬﾍﾞﾂ           \100", "ｹｲ: 1ﾃﾝ       \5,545")

    <Fact>
    Public Sub StartListsThePortsAndTakesTheFirst()
        Using form = Shown()
            ' The items must equal GetPortNames in the same order; the first item is also
            ' selected, set on serPort and saved.
            Assert.Equal(SerialPort.GetPortNames(), form.cmbComPort.Items.Cast(Of String)())
            Assert.Equal(0, form.cmbComPort.SelectedIndex)
            Dim first = CStr(form.cmbComPort.Items(0))
            Assert.Equal(first, form.serPort.PortName)
            DemoVfd2002E.My.Settings.Reload()
            Assert.Equal(first, DemoVfd2002E.My.Settings.iniComPort)
        End Using
    End Sub

    ' Mono's SerialPort starts on the first listed port, so the last one is chosen here.
    <Fact>
    Public Sub ChosenPortIsSetAndSaved()
        Using form = Shown()
            Dim last = form.cmbComPort.Items.Count - 1
            form.cmbComPort.SelectedIndex = last
            Dim chosen = CStr(form.cmbComPort.Items(last))
            Assert.Equal(chosen, form.serPort.PortName)
            DemoVfd2002E.My.Settings.Reload()
            Assert.Equal(chosen, DemoVfd2002E.My.Settings.iniComPort)
        End Using
    End Sub

    <Fact>
    Public Sub InitSendsEscAt()
        Using form = OnDisplay()
            AssertSends(form.btnInit, Chr(&H1B) & "@")
        End Using
    End Sub

    <Fact>
    Public Sub SalesMessagesCycleThroughThree()
        ' Four clicks show that the cycle holds three messages and then wraps back to the first.
        Using form = OnDisplay()
            AssertSends(form.btnDispUriage, Cabbage)
            AssertSends(form.btnDispUriage, Message("ﾏｸﾞﾛﾌﾞﾂ       \1,500", "ｹｲ: 1ﾃﾝ      \12,545"))
            AssertSends(form.btnDispUriage, Message("ﾄﾏﾄｹﾁｬｯﾌﾟ       \120", "ｹｲ: 3ﾃﾝ      \12,345"))
            AssertSends(form.btnDispUriage, Cabbage)
        End Using
    End Sub

    <Fact>
    Public Sub ClearSendsFormFeedAndRestartsTheCycle()
        Using form = OnDisplay()
            ' After the form feed, the next sales click sends the first message again instead of
            ' the second.
            AssertSends(form.btnDispUriage, Cabbage)
            AssertSends(form.btnCls, Chr(&HC))
            AssertSends(form.btnDispUriage, Cabbage)
        End Using
    End Sub

    <Fact>
    Public Sub AzukariSendsTotalAndChange()
        Using form = OnDisplay()
            AssertSends(form.btnDispAzukari, Message("ｹｲ   10ﾃﾝ     \8,500", "ｵﾂﾘ:          \1,500"))
        End Using
    End Sub

    <Fact>
    Public Sub ExitClosesTheForm()
        ' No Using block here, because btnExit itself must dispose of the form, and IsDisposed
        ' checks that it did.
        Dim form = Shown()
        form.btnExit.PerformClick()
        Assert.True(form.IsDisposed)
    End Sub

    <Fact>
    Public Sub RadjPadsOrCutsToTwenty()
        Using form As New frmDemoVfd2002()
            ' radj pads to 20 characters, so three characters get 17 spaces, and a 25-character
            ' input keeps only its first 20.
            Assert.Equal("ﾃｽﾄ" & New String(" "c, 17), form.radj("ﾃｽﾄ"))
            Assert.Equal("12345678901234567890", form.radj("1234567890123456789012345"))
        End Using
    End Sub
End Class
