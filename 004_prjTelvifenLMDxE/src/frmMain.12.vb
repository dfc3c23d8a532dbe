Imports System.Net
Imports System.Net.NetworkInformation

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Local NICs "
    ''' <summary>
    ''' Lists the IPv4 addresses of the machine's interfaces in cboNICs, with their subnet masks,
    ''' names and descriptions, and selects the first. Load binds to addys(0), so the list always
    ''' keeps one entry: the Any address when no interface has IPv4.
    ''' </summary>
    Private Sub cmdRefNICs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRefNICs.Click
        Dim lstAddys As New List(Of IPAddress), lstSubnets As New List(Of String)
        Dim lstNam As New List(Of String), lstDesc As New List(Of String)
        Try
            ' No filter on OperationalStatus: Mono reports Unknown for the loopback interface.
            For Each nic As NetworkInterface In NetworkInterface.GetAllNetworkInterfaces()
                For Each uni As UnicastIPAddressInformation In nic.GetIPProperties.UnicastAddresses
                    If uni.Address.AddressFamily = Sockets.AddressFamily.InterNetwork Then
                        lstAddys.Add(uni.Address)
                        lstSubnets.Add(If(uni.IPv4Mask Is Nothing, "", uni.IPv4Mask.ToString))
                        lstNam.Add(nic.Name)
                        lstDesc.Add(nic.Description)
                    End If
                Next
            Next
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
        If lstAddys.Count = 0 Then
            lstAddys.Add(IPAddress.Any) : lstSubnets.Add("") : lstNam.Add("") : lstDesc.Add("No IPv4 interface")
        End If
        addys = lstAddys.ToArray : strSubnets = lstSubnets.ToArray
        strNICnam = lstNam.ToArray : strNICdesc = lstDesc.ToArray
        cboNICs.Items.Clear()
        For Each addy As IPAddress In addys
            cboNICs.Items.Add(addy.ToString)
        Next
        cboNICs.SelectedIndex = 0
        lblNICdesc.Text = strNICdesc(0) & "  " & strSubnets(0)
    End Sub
#End Region

#Region " PROFINET mnemonic lists "
    ''' <summary>
    ''' Fills cboPNmnem2 with the input codes that fit the type in the register's label.
    ''' </summary>
    Private Sub BuildPNIOmnemLst2(ByVal cont As Control)
        FillPNIOmnemLst(cont.Text, cboPNmnem2, cmdAddMnem2, strU32ilst, strI32ilst, strU16ilst, strU8ilst)
    End Sub

    ''' <summary>
    ''' The label ends in its type: "(U32)", "(I32)", "(U16)" or "(U8)" get the matching list.
    ''' "(Str)", "(Tggl)" and "[U8]" registers are fixed, so they get no list and Add stays off.
    ''' </summary>
    Private Sub FillPNIOmnemLst(ByVal strLabel As String, ByVal cbo As ComboBox, ByVal cmdAdd As Button,
                                ByVal lstU32() As String, ByVal lstI32() As String, ByVal lstU16() As String, ByVal lstU8() As String)
        Dim lst() As String = Nothing
        If InStr(strLabel, "(U32)") > 0 Then lst = lstU32
        If InStr(strLabel, "(I32)") > 0 Then lst = lstI32
        If InStr(strLabel, "(U16)") > 0 Then lst = lstU16
        If InStr(strLabel, "(U8)") > 0 Then lst = lstU8
        If lst Is Nothing Then Exit Sub
        cbo.Items.AddRange(lst)
        cbo.SelectedIndex = 0
        cmdAdd.Enabled = True
    End Sub
#End Region

End Class
