''' <summary>
''' The modal lookup that HelpShow opens: Enter or a double-click returns the row's value of
''' sReturnField; Escape or closing returns "".
''' </summary>
Public Class HelpShowForm
    Friend sReturnField As String = ""
    Friend sCurrent As String = ""
    Friend sResult As String = ""

    ''' <summary>
    ''' Enter and Escape are taken here before the grid handles them, so Enter picks the current row
    ''' rather than moving down the grid.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        Select Case keyData
            Case Keys.Enter
                PickRow()
                Return True
            Case Keys.Escape
                Me.Close()
                Return True
        End Select
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function

    Private Sub HelpShowForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        For Each row As DataGridViewRow In GridHelp.Rows
            ' The row whose trimmed value matches sCurrent becomes current, so the lookup opens on
            ' the branch already in use.
            If Trim(row.Cells(sReturnField).Value.ToString) = sCurrent Then
                GridHelp.CurrentCell = row.Cells(0)
            End If
        Next
    End Sub

    Private Sub GridHelp_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GridHelp.CellDoubleClick
        If e.RowIndex >= 0 Then PickRow()
    End Sub

    Private Sub PickRow()
        If GridHelp.CurrentRow IsNot Nothing Then
            ' With no current row sResult stays "", which is the same answer as Escape.
            sResult = GridHelp.CurrentRow.Cells(sReturnField).Value.ToString
        End If
        Me.Close()
    End Sub
End Class
