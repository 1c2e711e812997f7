' Holds one IPv4 address in a single text box. IPString is the dotted text shown; GetIp reads the
' typed text into nIpArr, and IpChange shows four bytes read back from a card.
Imports System.Net

Public Class ConIp
    Inherits UserControl

    Public nIpArr(3) As Byte
    Private TbIp As New TextBox

    Public Sub New()
        TbIp.Dock = DockStyle.Fill
        TbIp.TextAlign = HorizontalAlignment.Center
        Controls.Add(TbIp)
    End Sub

    Public Property IPString() As String
        Get
            Return TbIp.Text
        End Get
        Set(ByVal value As String)
            TbIp.Text = value
        End Set
    End Property

    ''' <summary>
    ''' Text that is no IPv4 address leaves nIpArr as it was.
    ''' </summary>
    Public Sub GetIp()
        Dim nIp As IPAddress = Nothing
        If IPAddress.TryParse(TbIp.Text, nIp) Then
            nIpArr = nIp.GetAddressBytes()
        End If
    End Sub

    Public Sub IpChange(ByVal arr As Byte())
        TbIp.Text = New IPAddress(arr).ToString()
    End Sub
End Class
