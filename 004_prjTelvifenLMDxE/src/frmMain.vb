' Holds the main form's child controls and its form-wide state: send and receive byte buffers,
' single-byte header and payload values, two timing values, and arrays of IP addresses, subnets,
' adapter names and descriptions.
Imports System.Net
Imports System.Net.Sockets
Imports prjTelvifenLMDxE.modEthernet
Imports System.Threading


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' WithEvents lets methods handle these controls' events through Handles clauses, and assigning
    ''' a new object to one of these fields moves those handlers to it.
    ''' </summary>
    Friend WithEvents txtGarrarel2 As System.Windows.Forms.TextBox
    Friend WithEvents txtGarrarel1 As System.Windows.Forms.TextBox
    Friend WithEvents lblI1 As System.Windows.Forms.Label
    Friend WithEvents Label181 As System.Windows.Forms.Label
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdAddMnem2 As System.Windows.Forms.Button
    Friend WithEvents Label182 As System.Windows.Forms.Label
    Friend WithEvents Label183 As System.Windows.Forms.Label
    Friend WithEvents cboPNmnem2 As System.Windows.Forms.ComboBox
    Friend WithEvents cboPNoutReg2 As System.Windows.Forms.ComboBox
    Friend WithEvents cmdPNIOdef As System.Windows.Forms.Button
    Friend WithEvents cmdRxUpgrade As System.Windows.Forms.Button
    Friend WithEvents ofdOpenUpgrade As System.Windows.Forms.OpenFileDialog

    Public iTimed_Out As Integer
    ''' <summary>
    ''' Array fields stay Nothing until they are assigned, so indexing one first throws
    ''' NullReferenceException.
    ''' </summary>
    Private ucSndBuf As Byte()
    Private long_101 As Integer
    Private word_103 As Short
    Private word_104 As Short
    Private float_105 As Single
    Private long_107 As Integer
    Private ucRcvBufCpy As Byte()
    ''' <summary>
    ''' Each Byte holds only 0 to 255, and a checked conversion such as CByte(256) throws
    ''' OverflowException rather than wrapping.
    ''' </summary>
    Private ucMBAP0valHI As Byte
    Private ucMBAP0valLO As Byte
    Private ucMBAP1valHI As Byte
    Private ucMBAP1valLO As Byte
    Private ucMBAP2valHI As Byte
    Private ucMBAP2valLO As Byte
    Private ucMBAP3val As Byte
    Private ucPDU_00val As Byte
    Private ucPDU_01val As Byte
    Private ucPDU_02val As Byte
    Private ucPDU_03val As Byte
    Private ucPDU_04val As Byte
    Private ucPDU_05val As Byte
    Private ucPDU_06val As Byte
    Private ucPDU_07val As Byte
    Private ucPDU_08val As Byte
    Private ucPDU_09val As Byte
    Private dblClrkStrtTime As Double
    Private dblClrkEndTime As Double
    ''' <summary>
    ''' Nothing in these declarations ties the lengths of the four arrays together.
    ''' </summary>
    Private addys As System.Net.IPAddress()
    Private strSubnets As String()
    Private strNICnam As String()
    Private strNICdesc As String()
End Class
