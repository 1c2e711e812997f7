' Drives MainForm end to end over loopback UDP, with the form's endpoint on one side and the Card
' socket on the other. Take records the sender of each frame in FormPoint, and Answer replies to
' that address, so every Answer must follow a Take. ListCard lists and selects a card, and the
' tests of card commands call it before clicking. WaitFor holds each assertion until the form has
' handled the reply.
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading
Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' Each test shows a MainForm, starts its endpoint on 127.0.0.1 and plays the card itself with a
''' UdpClient on 127.0.0.1:10086, where App.config sends the scans.
''' </summary>
Public Class MainFormTests
    Implements IDisposable

    Private ReadOnly Form As New ConfigWin.MainForm
    ''' <summary>
    ''' Binding the fixed port allows only one instance to hold it at a time, so Dispose must close
    ''' it before the next test can bind it again.
    ''' </summary>
    Private ReadOnly Card As New UdpClient(New IPEndPoint(IPAddress.Loopback, 10086))
    ''' <summary>
    ''' Receive overwrites this with the address and port the form sent from, whatever port its
    ''' endpoint was given.
    ''' </summary>
    Private FormPoint As New IPEndPoint(IPAddress.Any, 0)

    Public Sub New()
        ' With a five-second timeout, Take throws a SocketException when the form sends nothing,
        ' so a test fails instead of hanging.
        Card.Client.ReceiveTimeout = 5000
        ' PerformClick raises Click only on a button that can be selected, and that needs the form
        ' shown.
        Form.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Closing the socket frees port 10086 for the test that follows.
        Card.Close()
        Form.Close()
    End Sub

    Private Function Find(ByVal name As String) As Object
        ' Searching with True reaches controls nested in group boxes. Index 0 throws when no
        ' control has the name. Returning Object lets the tests reach members such as Items or
        ' IPString by late binding.
        Return Form.Controls.Find(name, True)(0)
    End Function

    Private Sub StartEndPoint(ByVal address As String)
        Find("LbScrIp").Items.Add(address)
        ' Selects the entry just added, since it is the last one in the list.
        Find("LbScrIp").SelectedIndex = Find("LbScrIp").Items.Count - 1
        Find("BtStartEndPoint").PerformClick()
    End Sub

    Private Function Take() As Byte()
        Return Card.Receive(FormPoint)
    End Function

    Private Sub Answer(ByVal frame As Byte())
        Card.Send(frame, frame.Length, FormPoint)
    End Sub

    ''' <summary>
    ''' Replies reach the form through Invoke, so the messages are pumped while waiting.
    ''' </summary>
    Private Sub WaitFor(ByVal done As Func(Of Boolean))
        ' The same five seconds as the receive timeout.
        Dim nUntil As Date = Now.AddSeconds(5)
        While Not done() AndAlso Now < nUntil
            Application.DoEvents()
            Thread.Sleep(10)
        End While
        ' Checks once more after the loop, so running out of time fails the test.
        Assert.True(done())
    End Sub

    Private Shared Function Sum(ByVal arr As Byte(), ByVal n As Integer) As Byte
        Dim nSum As Integer = 0
        For i As Integer = 0 To n - 1
            nSum += arr(i)
        Next
        ' Only the low byte of the total is kept. For example, &H5A + &HF0 = &H14A gives &H4A, and
        ' CByte never overflows.
        Return CByte(nSum And &HFF)
    End Function

    ''' <summary>
    ''' Checks what a card checks of an Ex frame, and returns its payload.
    ''' </summary>
    Private Function TakeEx(ByVal command As Byte) As Byte()
        Dim nFrame As Byte() = Take()
        ' The first byte of an Ex frame holds the length of the whole frame.
        Assert.Equal(CInt(nFrame(0)), nFrame.Length)
        Assert.Equal(&H5A, CInt(nFrame(1)))
        Assert.Equal(command, nFrame(2))
        Assert.Equal(Sum(nFrame, nFrame.Length - 1), nFrame(nFrame.Length - 1))
        ' An upper bound of Length - 5 gives Length - 4 bytes, dropping the length, &H5A, the
        ' command and the checksum. A 4-byte frame gives an empty payload.
        Dim nPayload(nFrame.Length - 5) As Byte
        Array.Copy(nFrame, 3, nPayload, 0, nPayload.Length)
        Return nPayload
    End Function

    ''' <summary>
    ''' Scans by MAC, answers as the card and selects the entry; returns the scan frame.
    ''' </summary>
    Private Function ListCard() As Byte()
        StartEndPoint("127.0.0.1")
        Find("BtScan").PerformClick()
        ListCard = Take()
        ' Bytes 3 to 8 carry the MAC 00-1A-2B-3C-4D-5E, and bytes 9 and 10 the 8 inputs and 16
        ' outputs that the listed text shows.
        Answer(New Byte() {&H5A, 0, &HF0, 0, &H1A, &H2B, &H3C, &H4D, &H5E, 8, 16, 0})
        WaitFor(Function() CInt(Find("LBip").Items.Count) = 1)
        Find("LBip").SelectedIndex = 0
    End Function

    <Fact>
    Public Sub StartingTheEndPointEnablesTheCardCommands()
        StartEndPoint("127.0.0.1")
        Assert.True(CBool(Find("BtScan").Enabled))
        Assert.True(CBool(Find("BtScanIp").Enabled))
        Assert.True(CBool(Find("GbInputConfig").Enabled))
        Assert.False(CBool(Find("BtStartEndPoint").Enabled))
    End Sub

    ''' <summary>
    ''' Port 0 is never taken, so an address of no interface here stands for one that can't be bound.
    ''' </summary>
    <Fact>
    Public Sub AnAddressThatCannotBeBoundShowsTheError()
        StartEndPoint("203.0.113.1")
        Assert.EndsWith("错误：此端点已经被使用", CStr(Find("TbMsg").Text))
        Assert.False(CBool(Find("BtScan").Enabled))
        Assert.True(CBool(Find("BtStartEndPoint").Enabled))
    End Sub

    <Fact>
    Public Sub ScanByMacListsTheCardThatAnswers()
        Dim nFrame As Byte() = ListCard()
        Assert.Equal(12, nFrame.Length)
        Assert.Equal(&H5A, CInt(nFrame(0)))
        Assert.Equal(&HF0, CInt(nFrame(2)))
        Assert.Equal(Sum(nFrame, 11), nFrame(11))
        Assert.Equal("{127.0.0.1}返回数据:{MAC=00-1A-2B-3C-4D-5E}-08In16Out", CStr(Find("LBip").Text))
        Assert.True(CBool(Find("BtSetIp").Enabled))
    End Sub

    <Fact>
    Public Sub ScanByIpListsAWellFormedReplyAndDropsABadChecksum()
        StartEndPoint("127.0.0.1")
        Find("BtScanIp").PerformClick()
        Assert.Empty(TakeEx(&HF2))
        Dim nReply As Byte() = {25, &H5A, &HF2, 192, 168, 0, 170, 255, 255, 255, 0, 192, 168, 0, 1, 0, 0, &H1A, &H2B, &H3C, &H4D, &H5E, 8, 16, 0}
        ' Flipping the lowest bit makes the checksum wrong by one, so the form must drop this
        ' reply.
        nReply(24) = Sum(nReply, 23) Xor CByte(1)
        Answer(nReply)
        nReply(24) = Sum(nReply, 23)
        Answer(nReply)
        ' Replies are handled in turn, so the bad one is done once the good one shows.
        WaitFor(Function() CInt(Find("LBip").Items.Count) > 0)
        Assert.Equal(1, CInt(Find("LBip").Items.Count))
        Assert.Equal("{127.0.0.1}返回数据:内部存储IP={192.168.0.170}{255.255.255.0}{192.168.0.1}-{MAC=00-1A-2B-3C-4D-5E}-08In16Out", CStr(Find("LBip").Items(0)))
    End Sub

    <Fact>
    Public Sub SetIpSendsTheAddressesFromTheBoxes()
        ListCard()
        Find("TbIPAddress").IPString = "10.1.2.3"
        Find("TbMaskAddress").IPString = "255.255.0.0"
        Find("TbGatewayAddress").IPString = "10.1.2.254"
        Find("BtSetIp").PerformClick()
        Assert.Equal(New Byte() {10, 1, 2, 3, 255, 255, 0, 0, 10, 1, 2, 254, 0}, TakeEx(&HF1))
    End Sub

    <Fact>
    Public Sub ResetSendsF3()
        ListCard()
        Find("BtResetSystem").PerformClick()
        Assert.Empty(TakeEx(&HF3))
    End Sub

    <Fact>
    Public Sub WriteConfigSendsTheControlsWithBigEndianPorts()
        ListCard()
        Find("CbXYSel").SelectedIndex = 2
        Find("CbXAct").SelectedIndex = 1
        Find("CbEndpoint1").Checked = True
        Find("ConIp1").IPString = "10.0.0.9"
        Find("CbEndpoint3").Checked = True
        Find("BtWriteXConfig").PerformClick()
        ' The payload holds the two selected indexes, then three 7-byte blocks for the endpoints:
        ' the checked flag, four address bytes and a big-endian port. Port 10000 is &H2710, sent
        ' as &H27, &H10, and port 7000 is &H1B58.
        Assert.Equal(New Byte() {2, 1, 1, 10, 0, 0, 9, &H27, &H10, 0, 0, 0, 0, 0, 0, 0, 1, 192, 168, 0, 170, &H1B, &H58}, TakeEx(&HF4))
    End Sub

    <Fact>
    Public Sub ReadConfigLoadsTheReplyIntoTheControls()
        ListCard()
        Find("CbEndpoint1").Checked = True
        Find("BtReadXConfig").PerformClick()
        Assert.Empty(TakeEx(&HF5))
        Dim nReply As Byte() = {27, &H5A, &HF5, 3, 2, 0, 0, 0, 0, 0, 0, 0, 1, 10, 0, 0, 7, &H23, &H28, 0, 0, 0, 0, 0, 0, 0, 0}
        nReply(26) = Sum(nReply, 25)
        Answer(nReply)
        WaitFor(Function() CInt(Find("CbXYSel").SelectedIndex) = 3)
        Assert.Equal(2, CInt(Find("CbXAct").SelectedIndex))
        Assert.False(CBool(Find("CbEndpoint1").Checked))
        Assert.False(CBool(Find("ConIp1").Enabled))
        Assert.True(CBool(Find("CbEndpoint2").Checked))
        Assert.True(CBool(Find("ConIp2").Enabled))
        Assert.Equal("10.0.0.7", CStr(Find("ConIp2").IPString))
        Assert.Equal("9000", CStr(Find("TbPort2").Text))
        Assert.False(CBool(Find("CbEndpoint3").Checked))
    End Sub

    <Fact>
    Public Sub EveryReceivedDatagramIsLoggedInHexWhateverItsLength()
        StartEndPoint("127.0.0.1")
        Find("BtScan").PerformClick()
        Take()
        Answer(New Byte() {})
        ' A 300-byte datagram with &HAB last is logged as 598 zero digits followed by AB. The
        ' empty one leaves nothing after the spaces but the line break.
        Dim nLong(299) As Byte
        nLong(299) = &HAB
        Answer(nLong)
        WaitFor(Function() CStr(Find("TbMsg").Text).EndsWith("的UDP数据包:  " & New String("0"c, 598) & "AB"))
        Assert.Contains("的UDP数据包:  " & vbCrLf, CStr(Find("TbMsg").Text))
    End Sub

    <Fact>
    Public Sub APortPast65535GoesBackTo5000()
        ' 70000 is above 65535 and 99999999999 is past the Integer range, and each is reset to
        ' 5000.
        Find("TbPort1").Text = "70000"
        Assert.Equal("5000", CStr(Find("TbPort1").Text))
        Find("TbPort2").Text = "99999999999"
        Assert.Equal("5000", CStr(Find("TbPort2").Text))
    End Sub
End Class
