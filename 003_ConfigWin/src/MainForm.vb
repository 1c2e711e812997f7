' Drives a window that binds one UDP socket to a chosen local IPv4 address and talks to control
' cards on port 10086. Buttons build command frames with EIoCardCommandClass or
' EIoCardExCommandClass. Scans are broadcast; other commands go to the card whose address is cut
' out of the selected LBip entry. A background thread blocks on the same socket and passes each
' datagram to AddMsg, which runs on the UI thread. AddMsg logs the datagram in hex and either adds
' a card entry to LBip or loads a read-back configuration into the controls. The socket must be
' started first, because the scan and config buttons stay disabled until then.
Imports System.Threading
Imports System.Net
Imports System.Net.Sockets

Public Class MainForm
    ''' <summary>
    ''' Rebuilt from the selected LBip entry before every per-card command, so it only ever holds
    ''' the last target.
    ''' </summary>
    Private nRemoteEndPoint As IPEndPoint
    Private nBroadcastPoint As IPEndPoint
    ''' <summary>
    ''' Created once in BtStartEndPoint_Click. The UI thread sends on it while nReceivePro receives
    ''' on it.
    ''' </summary>
    Private nUdpClient As UdpClient
    Private nReceivePro As Thread

    ''' <summary>
    ''' Turns each byte into two uppercase hex digits, padding single digits with "0". For example,
    ''' {&amp;H0A, &amp;HFF} gives "0AFF".
    ''' </summary>
    Public Function HexToString(ByVal arr As Byte()) As String
        HexToString = ""
        For i As Integer = 0 To arr.Length - 1
            HexToString = HexToString & Microsoft.VisualBasic.Right("0" & Hex(arr(i)), 2)

        Next
    End Function

    Public Function HexArrToStr(ByVal arr As Byte()) As String
        Return HexToString(arr)
    End Function

    ''' <summary>
    ''' Only the first nlen bytes, since an Ex frame's 300-byte buffer holds its length in byte 0.
    ''' </summary>
    Public Function HexArrToStr(ByVal arr As Byte(), ByVal nlen As UInt16) As String
        Dim nPart(nlen - 1) As Byte
        Array.Copy(arr, 0, nPart, 0, nlen)
        Return HexToString(nPart)
    End Function

    ''' <summary>
    ''' Six bytes as hex pairs joined by "-", for example "00-1A-2B-3C-4D-5E".
    ''' </summary>
    Public Function MacToStr(ByVal arr As Byte()) As String
        Dim nPairs(arr.Length - 1) As String
        For i As Integer = 0 To arr.Length - 1
            nPairs(i) = HexToString(New Byte() {arr(i)})
        Next
        Return String.Join("-", nPairs)
    End Function

    ''' <summary>
    ''' Four bytes in dotted form inside braces, so that addresses set side by side stay apart.
    ''' </summary>
    Public Function IpToStr(ByVal arr As Byte()) As String
        Return "{" & New IPAddress(arr).ToString() & "}"
    End Function

    ''' <summary>
    ''' Replaces the log text rather than appending, so only the latest sent frame shows, with the
    ''' replies that arrive after it.
    ''' </summary>
    Private Sub SendTextMsg(ByVal arr As Byte(), ByVal EPTemp As System.Net.IPEndPoint)
        TbMsg.Text = "发送到端点{" & EPTemp.Address.ToString & " : " & EPTemp.Port.ToString & "}的UDP数据包"
        TbMsg.Text &= ":  " & HexArrToStr(arr)
    End Sub

    ''' <summary>
    ''' Hands nlen on to HexArrToStr; callers pass the frame length taken from byte 0 of the
    ''' command.
    ''' </summary>
    Private Sub SendTextMsg(ByVal arr As Byte(), ByVal nlen As UInt16, ByVal EPTemp As System.Net.IPEndPoint)
        TbMsg.Text = "发送到端点{" & EPTemp.Address.ToString & " : " & EPTemp.Port.ToString & "}的UDP数据包"
        TbMsg.Text &= ":  " & HexArrToStr(arr, nlen)
    End Sub

    Private Sub MainForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' An empty host name resolves to this machine's own addresses. Only IPv4 ones are listed,
        ' because the socket is bound to one of them.
        Dim ipadrlist As IPAddress() = Dns.GetHostAddresses("")
        For Each ipa As IPAddress In ipadrlist

            If ipa.AddressFamily = System.Net.Sockets.AddressFamily.InterNetwork Then
                LbScrIp.Items.Add(ipa.ToString())
            End If
        Next

        ' Both combo boxes start at their first item, so BtWriteXConfig always has a valid index
        ' to send.
        CbXYSel.SelectedIndex = 0
        CbXAct.SelectedIndex = 0
        BtSetIp.Enabled = False
    End Sub

    Private Sub LbScrIp_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles LbScrIp.SelectedIndexChanged
        If LbScrIp.SelectedIndex >= 0 Then
            TbScrIp.Text = LbScrIp.Text
            BtStartEndPoint.Enabled = True
        End If
    End Sub


    ''' <summary>
    ''' Binds to port 0, so the system picks a free local port. Replies come back to whatever port
    ''' it chose.
    ''' </summary>
    Private Sub BtStartEndPoint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtStartEndPoint.Click
        Dim nlep As New IPEndPoint(IPAddress.Parse(TbScrIp.Text), 0)
        nBroadcastPoint = New IPEndPoint(IPAddress.Parse(System.Configuration.ConfigurationManager.AppSettings("ScanAddress")), 10086)
        Try
            nUdpClient = New UdpClient(nlep)
        Catch ex As Exception
            Me.TbMsg.Text = ex.Message & vbCrLf & "错误：此端点已经被使用"
            Return
        End Try


        ' The thread is started only here, and this button is then disabled, so at most one
        ' receive loop runs on the socket.
        nReceivePro = New Thread(AddressOf UdpReceive)
        nReceivePro.IsBackground = True
        nReceivePro.Start()

        BtScan.Enabled = True
        BtScanIp.Enabled = True
        GbInputConfig.Enabled = True
        BtResetSystem.Enabled = True
        LbScrIp.Enabled = False
        BtStartEndPoint.Enabled = False
    End Sub


    ''' <summary>
    ''' Shared by all three port boxes. Val reads the leading number, so "abc" gives 0 and passes
    ''' unchanged, while "70000" is reset to "5000". Setting Text fires this handler again, but 5000
    ''' is in range, so it stops there.
    ''' </summary>
    Private Sub TbPort_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TbPort1.TextChanged, TbPort2.TextChanged, TbPort3.TextChanged
        Dim nEndp As TextBox = sender
        Dim nPort As Double = Val(nEndp.Text)
        If nPort < 0 Then
            nEndp.Text = "5000"
        End If

        If nPort > 65535 Then
            nEndp.Text = "5000"
        End If
    End Sub


    ''' <summary>
    ''' Each endpoint's IP box and port box are usable only while its checkbox is ticked. AddMsg
    ''' also calls these handlers directly after loading a configuration.
    ''' </summary>
    Private Sub CbEndpoint1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CbEndpoint1.CheckedChanged
        If CbEndpoint1.Checked Then
            ConIp1.Enabled = True
            TbPort1.Enabled = True
        Else
            ConIp1.Enabled = False
            TbPort1.Enabled = False
        End If
    End Sub

    Private Sub CbEndpoint2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CbEndpoint2.CheckedChanged
        If CbEndpoint2.Checked Then
            ConIp2.Enabled = True
            TbPort2.Enabled = True
        Else
            ConIp2.Enabled = False
            TbPort2.Enabled = False
        End If
    End Sub

    Private Sub CbEndpoint3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CbEndpoint3.CheckedChanged
        If CbEndpoint3.Checked Then
            ConIp3.Enabled = True
            TbPort3.Enabled = True
        Else
            ConIp3.Enabled = False
            TbPort3.Enabled = False
        End If
    End Sub

    Private Sub BtScan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtScan.Click
        ' Clearing the list removes the selection; the direct call then disables the per-card
        ' buttons to match.
        LBip.Items.Clear()
        LBip_SelectedIndexChanged(Nothing, Nothing)

        Dim nCommand As New EIoCardCommandClass
        nCommand.Command_GetMACAddress()
        ' This frame is always sent as 12 bytes, unlike the EIoCardExCommandClass frames, whose
        ' length is read from their byte 0.
        nUdpClient.Send(nCommand.SendByte, 12, nBroadcastPoint)


        SendTextMsg(nCommand.SendByte, nBroadcastPoint)
    End Sub

    Private Sub BtScanIp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtScanIp.Click
        LBip.Items.Clear()
        LBip_SelectedIndexChanged(Nothing, Nothing)

        Dim nCommand As New EIoCardExCommandClass
        nCommand.Command_GetNetParm()
        ' EIoCardExCommandClass frames carry their total length in byte 0, which is used here as
        ' the send count.
        nUdpClient.Send(nCommand.SendByte, nCommand.SendByte(0), nBroadcastPoint)

        SendTextMsg(nCommand.SendByte, nCommand.SendByte(0), nBroadcastPoint)
    End Sub

    ''' <summary>
    ''' Card commands need a selected entry. BtResetSystem is enabled on start, but it is disabled
    ''' here again whenever the selection is cleared.
    ''' </summary>
    Private Sub LBip_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LBip.SelectedIndexChanged
        If LBip.SelectedIndex >= 0 Then
            BtSetIp.Enabled = True
            BtResetSystem.Enabled = True
            GbSetIP.Enabled = True
            BtReadXConfig.Enabled = True
            BtWriteXConfig.Enabled = True
        Else
            BtSetIp.Enabled = False
            BtResetSystem.Enabled = False
            GbSetIP.Enabled = False
            BtReadXConfig.Enabled = False
            BtWriteXConfig.Enabled = False
        End If

    End Sub

    Private Sub BtSetIp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtSetIp.Click
        ' A 13-byte buffer: IP in bytes 0-3, mask in 4-7, gateway in 8-11, and a zero in byte 12.
        ' All 13 bytes are passed on as the payload length.
        Dim nNetParm(12) As Byte
        Array.Clear(nNetParm, 0, nNetParm.Length)

        nNetParm(12) = 0

        ' GetIp must run before nIpArr is read, so each box's current text is reflected in the
        ' copied bytes.
        TbIPAddress.GetIp()
        TbMaskAddress.GetIp()
        TbGatewayAddress.GetIp()

        Array.Copy(TbIPAddress.nIpArr, 0, nNetParm, 0, 4)
        Array.Copy(TbMaskAddress.nIpArr, 0, nNetParm, 4, 4)
        Array.Copy(TbGatewayAddress.nIpArr, 0, nNetParm, 8, 4)


        If LBip.SelectedIndex >= 0 Then
            Dim nIpString As String = LBip.Text

            Dim nIpIndex As Int16 = nIpString.IndexOf("}")
            nIpString = nIpString.Substring(1, nIpIndex - 1)

            nRemoteEndPoint = New IPEndPoint(IPAddress.Parse(nIpString), 10086)

            Dim nCommand As New EIoCardExCommandClass
            nCommand.Command_SetNetParm(nNetParm, nNetParm.Length)
            nUdpClient.Send(nCommand.SendByte, nCommand.SendByte(0), nRemoteEndPoint)

            SendTextMsg(nCommand.SendByte, nCommand.SendByte(0), nRemoteEndPoint)
        End If
    End Sub


    Private Sub BtResetSystem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtResetSystem.Click
        If LBip.SelectedIndex >= 0 Then
            Dim nIpString As String = LBip.Text

            Dim nIpIndex As Int16 = nIpString.IndexOf("}")
            nIpString = nIpString.Substring(1, nIpIndex - 1)

            nRemoteEndPoint = New IPEndPoint(IPAddress.Parse(nIpString), 10086)

            Dim nCommand As New EIoCardExCommandClass
            nCommand.Command_ResetSystem()
            nUdpClient.Send(nCommand.SendByte, nCommand.SendByte(0), nRemoteEndPoint)

            SendTextMsg(nCommand.SendByte, nCommand.SendByte(0), nRemoteEndPoint)
        End If
    End Sub


    Private Sub BtWriteXConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtWriteXConfig.Click
        ' A 23-byte payload: byte 0 is the CbXYSel index and byte 1 is the CbXAct index. Three
        ' 7-byte endpoint blocks follow at offsets 2, 9 and 16: a flag of 1, four IP bytes, then
        ' the port high byte and low byte. Blocks for unticked endpoints stay all zero.
        Dim XConfig(22) As Byte
        Array.Clear(XConfig, 0, XConfig.Length)

        XConfig(0) = CByte(CbXYSel.SelectedIndex)
        XConfig(1) = CByte(CbXAct.SelectedIndex)

        If CbEndpoint1.Checked Then
            Dim nport As UInt16 = CUShort(Val(TbPort1.Text))
            XConfig(2) = 1

            ConIp1.GetIp()

            Array.Copy(ConIp1.nIpArr, 0, XConfig, 3, 4)
            ' The port is stored big-endian. For example, 10000 (&H2710) becomes bytes &H27 and
            ' &H10.
            XConfig(7) = CByte(nport >> 8)
            XConfig(8) = CByte(nport And &HFF)

        End If

        If CbEndpoint2.Checked Then
            Dim nport As UInt16 = CUShort(Val(TbPort2.Text))
            XConfig(9) = 1

            ConIp2.GetIp()

            Array.Copy(ConIp2.nIpArr, 0, XConfig, 10, 4)
            XConfig(14) = CByte(nport >> 8)
            XConfig(15) = CByte(nport And &HFF)

        End If

        If CbEndpoint3.Checked Then
            Dim nport As UInt16 = CUShort(Val(TbPort3.Text))
            XConfig(16) = 1

            ConIp3.GetIp()

            Array.Copy(ConIp3.nIpArr, 0, XConfig, 17, 4)
            XConfig(21) = CByte(nport >> 8)
            XConfig(22) = CByte(nport And &HFF)
        End If

        ' The payload is built even with no card selected, but it is only sent when an entry is
        ' selected.
        If LBip.SelectedIndex >= 0 Then
            Dim nIpString As String = LBip.Text

            Dim nIpIndex As Int16 = nIpString.IndexOf("}")
            nIpString = nIpString.Substring(1, nIpIndex - 1)

            nRemoteEndPoint = New IPEndPoint(IPAddress.Parse(nIpString), 10086)

            Dim nCommand As New EIoCardExCommandClass

            nCommand.Command_WriteConfigInput(XConfig, XConfig.Length)
            nUdpClient.Send(nCommand.SendByte, nCommand.SendByte(0), nRemoteEndPoint)

            SendTextMsg(nCommand.SendByte, nCommand.SendByte(0), nRemoteEndPoint)
        End If

    End Sub

    Private Sub BtReadXConfig_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtReadXConfig.Click
        If LBip.SelectedIndex >= 0 Then
            Dim nIpString As String = LBip.Text

            Dim nIpIndex As Int16 = nIpString.IndexOf("}")
            nIpString = nIpString.Substring(1, nIpIndex - 1)

            nRemoteEndPoint = New IPEndPoint(IPAddress.Parse(nIpString), 10086)

            Dim nCommand As New EIoCardExCommandClass
            ' The card's reply is handled in AddMsg under &HF5. There it overwrites the combo
            ' boxes, checkboxes, IP boxes and ports.
            nCommand.Command_ReadConfigInput()
            nUdpClient.Send(nCommand.SendByte, nCommand.SendByte(0), nRemoteEndPoint)

            SendTextMsg(nCommand.SendByte, nCommand.SendByte(0), nRemoteEndPoint)
        End If
    End Sub

    ''' <summary>
    ''' Receive blocks until a datagram arrives and fills nep with its sender. Any exception is
    ''' swallowed and the loop keeps going, so the thread runs until the process exits.
    ''' </summary>
    Public Sub UdpReceive()
        While True
            Dim nep As New IPEndPoint(IPAddress.Any, 0)
            Try
                Dim nReceiveByte As Byte() = nUdpClient.Receive(nep)
                Dim nIpdata As New IpData(nep, nReceiveByte)
                ' AddMsg runs on this thread and marshals itself to the UI thread.
                AddMsg(nIpdata)
            Catch ex As Exception

            End Try
        End While
    End Sub


    '声明代理 
    Delegate Sub deleAddMsg(ByVal nIpdata As IpData)

    '唯一作用就是把调用过程转为对调用线程调用
    Private Sub AddMsg(ByVal nIpdata As IpData)
        ' Me.Invoke is synchronous, so the receive thread waits until the UI thread has handled
        ' this datagram before it reads the next one.
        If Me.InvokeRequired Then
            Dim nDele As New deleAddMsg(AddressOf AddMsg)
            Me.Invoke(nDele, nIpdata)
            Return
        End If

        TbMsg.Text &= vbCrLf & "接收到来自{" & nIpdata.nIpEndPoint.Address.ToString & " : " & nIpdata.nIpEndPoint.Port.ToString & "}的UDP数据包"
        TbMsg.Text &= ":  " & HexArrToStr(nIpdata.nData)


        Try
            ' Exactly 12 bytes is taken as a reply to the broadcast from BtScan: MAC in bytes 3-8,
            ' then bytes 9 and 10 shown as two digits before "In" and "Out". Every other length
            ' goes to the framed check below.
            If nIpdata.nData.Length = 12 Then
                If nIpdata.nData(2) = &HF0 Then '返回IoCard查询数据
                    Dim nMac(5) As Byte
                    Array.Copy(nIpdata.nData, 3, nMac, 0, 6)

                    Dim nStrIo As String = Format(nIpdata.nData(9), "00") & "In" & Format(nIpdata.nData(10), "00") & "Out"
                    Dim nStr As String = "{MAC=" & MacToStr(nMac) & "}-" & nStrIo
                    ' Null characters are stripped from the entry before it is added to the list.
                    nStr = Replace(nStr, vbNullChar, "")
                    LBip.Items.Add("{" & nIpdata.nIpEndPoint.Address.ToString & "}返回数据:" & nStr)
                End If
            Else
                ' Longer datagrams must pass three checks before use: byte 0 must equal the total
                ' length, byte 1 must be &H5A, and the last byte must equal GetCheckSum given the
                ' length minus 2. Anything over 255 bytes makes CByte throw, and the outer Catch
                ' drops that datagram.
                Dim nMaxLen As Byte = CByte(nIpdata.nData.Length)
                If nMaxLen = nIpdata.nData(0) And nIpdata.nData(1) = &H5A Then
                    If nIpdata.nData(nMaxLen - 1) = GetCheckSum(nIpdata.nData, nMaxLen - 2) Then
                        ' Layout of this reply: IP in bytes 3-6, mask in 7-10, gateway in 11-14
                        ' and MAC in 16-21. The two bytes just before the checksum are shown as
                        ' the In and Out digits.
                        If nIpdata.nData(2) = &HF2 Then '返回网络特性数据
                            Dim nTempIp(3) As Byte
                            Array.Copy(nIpdata.nData, 3, nTempIp, 0, 4)
                            Dim nStrIp As String = IpToStr(nTempIp)
                            Array.Copy(nIpdata.nData, 7, nTempIp, 0, 4)
                            Dim nStrMask As String = IpToStr(nTempIp)
                            Array.Copy(nIpdata.nData, 11, nTempIp, 0, 4)
                            Dim nStrGateWay As String = IpToStr(nTempIp)

                            Dim nStr As String = "内部存储IP=" & nStrIp & nStrMask & nStrGateWay


                            Dim nTempMac(5) As Byte
                            Array.Copy(nIpdata.nData, 16, nTempMac, 0, 6)

                            nStr = nStr & "-{MAC=" & MacToStr(nTempMac) & "}-"


                            nStr = nStr & Format(nIpdata.nData(nMaxLen - 3), "00") & "In" & Format(nIpdata.nData(nMaxLen - 2), "00") & "Out"

                            ' The "{address}" prefix added here is what the per-card buttons later
                            ' parse to find the target.
                            LBip.Items.Add("{" & nIpdata.nIpEndPoint.Address.ToString & "}返回数据:" & nStr)
                        ElseIf nIpdata.nData(2) = &HF5 Then '输入点输出点配置数据
                            Dim nTempIoConfig(22) As Byte

                            ' Copies the same 23-byte layout that BtWriteXConfig sends, so reading
                            ' and writing round-trip through the same controls.
                            Array.Copy(nIpdata.nData, 3, nTempIoConfig, 0, 23)

                            ' These indexes go straight into the combo boxes. A value beyond the
                            ' item count throws, and the Catch then skips the rest of the update.
                            CbXYSel.SelectedIndex = nTempIoConfig(0)
                            CbXAct.SelectedIndex = nTempIoConfig(1)

                            Dim nPortConfig As UInt16

                            If nTempIoConfig(2) = 1 Then
                                CbEndpoint1.Checked = True
                                Dim nTempIp1(3) As Byte
                                Array.Copy(nTempIoConfig, 3, nTempIp1, 0, 4)
                                ConIp1.IpChange(nTempIp1)

                                ' Rebuilds the big-endian port. For example, bytes &H27 and &H10
                                ' give 10000.
                                nPortConfig = nTempIoConfig(7)
                                nPortConfig <<= 8
                                nPortConfig += nTempIoConfig(8)

                                TbPort1.Text = nPortConfig.ToString()

                            Else
                                CbEndpoint1.Checked = False
                            End If
                            ' CheckedChanged does not fire when Checked already had the new value,
                            ' so the handler is called directly to keep the IP and port boxes'
                            ' enabled state in step.
                            CbEndpoint1_CheckedChanged(Nothing, Nothing)

                            If nTempIoConfig(9) = 1 Then
                                CbEndpoint2.Checked = True
                                Dim nTempIp1(3) As Byte
                                Array.Copy(nTempIoConfig, 10, nTempIp1, 0, 4)
                                ConIp2.IpChange(nTempIp1)

                                nPortConfig = nTempIoConfig(14)
                                nPortConfig <<= 8
                                nPortConfig += nTempIoConfig(15)

                                TbPort2.Text = nPortConfig.ToString()
                            Else
                                CbEndpoint2.Checked = False
                            End If
                            CbEndpoint2_CheckedChanged(Nothing, Nothing)

                            If nTempIoConfig(16) = 1 Then
                                CbEndpoint3.Checked = True
                                Dim nTempIp1(3) As Byte
                                Array.Copy(nTempIoConfig, 17, nTempIp1, 0, 4)
                                ConIp3.IpChange(nTempIp1)

                                nPortConfig = nTempIoConfig(21)
                                nPortConfig <<= 8
                                nPortConfig += nTempIoConfig(22)

                                TbPort3.Text = nPortConfig.ToString()
                            Else
                                CbEndpoint3.Checked = False
                            End If
                            CbEndpoint3_CheckedChanged(Nothing, Nothing)
                        End If
                    End If
                End If
            End If
        Catch ex As Exception

        End Try

    End Sub

End Class
