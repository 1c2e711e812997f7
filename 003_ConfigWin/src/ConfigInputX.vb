' Each drop-down is set to its first entry on load, and each of the three endpoint check boxes
' controls its own address and port fields, which start disabled and become editable only while
' that box is checked.
Option Strict On
Imports System.Windows.Forms

Public Class ConfigInputX
    Public ipStr As String
    Private Sub ConfigInputX_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Both lists are drop-down-only, so setting index 0 makes the form open on the first
        ' choice instead of a blank selection.
        CbXYSel.SelectedIndex = 0
        CbXAct.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' Enabled simply follows Checked, so unchecking greys the fields again but keeps their values.
    ''' </summary>
    Private Sub CbEndpoint1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CbEndpoint1.CheckedChanged
        If (CbEndpoint1.Checked) Then
            ConIp1.Enabled = True
            TbPort1.Enabled = True
        Else
            ConIp1.Enabled = False
            TbPort1.Enabled = False
        End If

    End Sub
    Private Sub CbEndpoint2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CbEndpoint2.CheckedChanged
        If (CbEndpoint2.Checked) Then
            ConIp2.Enabled = True
            TbPort2.Enabled = True
        Else
            ConIp2.Enabled = False
            TbPort2.Enabled = False
        End If
    End Sub

    Private Sub CbEndpoint3_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CbEndpoint3.CheckedChanged
        If (CbEndpoint3.Checked) Then
            ConIp3.Enabled = True
            TbPort3.Enabled = True
        Else
            ConIp3.Enabled = False
            TbPort3.Enabled = False
        End If
    End Sub
End Class
