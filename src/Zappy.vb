Imports System.IO.Ports

''' <summary>
''' <para> Setup of the MR320: the parameters of clsCommandList read from the unit into a grid, where
''' only the Value of Read_Write rows can be edited, and written back with Write. </para>
''' <para> The exchange with the MR320 is one ASCII line per request, ended by CR LF, on its own port:
''' "R code" reads the parameter of a register code (e.g. "R 1A"), "W code value" writes it
''' (e.g. "W 21 5"). The MR320 answers "code=value" with the value it now holds, or "ERR". Text
''' fits the codes ("1A", "2D") and the values up to 8388607, which one Modbus register cannot hold. </para>
''' </summary>
Public Class Zappy

    Public ComPort As String = "COM1"
    Public Baudrate As Integer = 9600

    Private Port As SerialPort
    Private Table As DataTable

    ''' <summary>Sends one request line; the value answered, or Nothing on ERR or no answer.</summary>
    Private Function Exchange(ByVal Request As String) As String
        Try
            Port.DiscardInBuffer()
            Port.Write(Request & vbCrLf)
            Dim reply = Port.ReadLine().Trim()
            Dim parts = reply.Split("="c)
            If parts.Length = 2 AndAlso Request.Split(" "c)(1) = parts(0) Then Return parts(1)
        Catch ex As TimeoutException
        End Try
        Return Nothing
    End Function

    Private Sub Zappy_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Table = New clsCommandList().GetCmdTable
        Try
            Port = New SerialPort(ComPort, Baudrate) With {.ReadTimeout = 500, .NewLine = vbLf}
            Port.Open()
            For Each row As DataRow In Table.Rows
                Dim value = Exchange("R " & CStr(row("Register")))
                If value IsNot Nothing Then row("Value") = value
            Next
        Catch ex As Exception
            Port = Nothing
            MessageBox.Show("The MR320 on " & ComPort & " cannot be reached.", "Zappy", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
        Table.AcceptChanges()
        dgvParameters.DataSource = Table
        btnWrite.Enabled = Port IsNot Nothing
    End Sub

    Private Sub dgvParameters_CellBeginEdit(ByVal sender As Object, ByVal e As DataGridViewCellCancelEventArgs) Handles dgvParameters.CellBeginEdit
        Dim row = DirectCast(dgvParameters.Rows(e.RowIndex).DataBoundItem, DataRowView).Row
        e.Cancel = dgvParameters.Columns(e.ColumnIndex).DataPropertyName <> "Value" OrElse
                   CType(row("R/W"), clsCommandList.cmdMode) <> clsCommandList.cmdMode.Read_Write
    End Sub

    ''' <summary>Writes each changed Value that lies within its limits; the others are refused and restored.</summary>
    Private Sub btnWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWrite.Click
        dgvParameters.EndEdit()
        Dim changes = Table.GetChanges()
        If changes Is Nothing Then Exit Sub
        Dim refused As New List(Of String)
        For Each changed As DataRow In changes.Rows
            Dim register = CStr(changed("Register"))
            Dim row = Table.Rows.Cast(Of DataRow).First(Function(r) CStr(r("Register")) = register)
            Dim text = CStr(row("Value")).Trim()
            Dim number As Double
            If Double.TryParse(text, number) AndAlso number >= CInt(row("Min. Value")) AndAlso number <= CInt(row("Max. Value")) _
               AndAlso Exchange("W " & register & " " & text) IsNot Nothing Then
                row.AcceptChanges()
            Else
                refused.Add(CStr(row("Parameter")) & " = " & text & "  (" & CStr(row("Min. Value")) & " to " & CStr(row("Max. Value")) & ")")
                row.RejectChanges()
            End If
        Next
        If refused.Count > 0 Then
            MessageBox.Show("Not written:" & vbCrLf & String.Join(vbCrLf, refused), "Zappy", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Close()
    End Sub

    Private Sub Zappy_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        If Port IsNot Nothing Then Port.Close()
    End Sub

End Class
