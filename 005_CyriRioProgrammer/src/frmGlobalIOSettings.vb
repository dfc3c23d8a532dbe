''' <summary>
''' Global I/O: the type and active level of inputs I1-I4 and outputs O1-O3 ("type, active"), from
''' the global settings. Set inserts "IS = line, type, active" or "OS = …" for each line changed
''' and keeps the new values as the global settings.
''' </summary>
Public Class frmGlobalIOSettings
    Inherits frmInstruction
    Private ReadOnly txtIO(6) As TextBox

    Public Sub New()
        Text = "Global IO Settings"
        For i As Integer = 0 To 6
            txtIO(i) = AddField(strIOName(i) & " (type, active)", New TextBox With {.Width = 60})
        Next
    End Sub

    Private Function strIOName(ByVal i As Integer) As String
        Return If(i < 4, "I" & (i + 1).ToString, "O" & (i - 3).ToString)
    End Function

    Private Function IOPort(ByVal i As Integer) As IO_PORT
        Return {GlobalI1, GlobalI2, GlobalI3, GlobalI4, GlobalO1, GlobalO2, GlobalO3}(i)
    End Function

    Private Sub frmGlobalIOSettings_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        For i As Integer = 0 To 6
            txtIO(i).Text = IOPort(i).IO_Type.ToString & ", " & IOPort(i).IO_Active.ToString
        Next
    End Sub

    Protected Overrides Function Instructions() As String()
        Dim strLines As New List(Of String)
        Dim Ports(6) As IO_PORT
        For i As Integer = 0 To 6
            Dim strVal() As String = txtIO(i).Text.Split(","c)
            If strVal.Length <> 2 OrElse Not (IsNumeric(strVal(0)) And IsNumeric(strVal(1))) Then Return Nothing
            Ports(i) = IOPort(i)
            If CInt(strVal(0)) <> Ports(i).IO_Type Or CInt(strVal(1)) <> Ports(i).IO_Active Then
                Ports(i).IO_Type = CInt(strVal(0))
                Ports(i).IO_Active = CInt(strVal(1))
                strLines.Add(If(i < 4, "IS = " & (i + 1).ToString, "OS = " & (i - 3).ToString) & ", " & Ports(i).IO_Type.ToString & ", " & Ports(i).IO_Active.ToString)
            End If
        Next
        GlobalI1 = Ports(0) : GlobalI2 = Ports(1) : GlobalI3 = Ports(2) : GlobalI4 = Ports(3)
        GlobalO1 = Ports(4) : GlobalO2 = Ports(5) : GlobalO3 = Ports(6)
        Return strLines.ToArray
    End Function
End Class
