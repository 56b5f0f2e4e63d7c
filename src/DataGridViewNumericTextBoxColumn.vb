''' <summary>
''' A text box column for quantities: while a cell is edited it takes digits, a leading minus
''' sign and, when AllowDecimal is True, one decimal point.
''' </summary>
Public Class DataGridViewNumericTextBoxColumn
    Inherits DataGridViewTextBoxColumn

    Public Property AllowDecimal As Boolean

    Public Sub New()
        MyBase.New()
        Me.CellTemplate = New DataGridViewNumericTextBoxCell
    End Sub
End Class

Public Class DataGridViewNumericTextBoxCell
    Inherits DataGridViewTextBoxCell

    Public Overrides Sub InitializeEditingControl(ByVal rowIndex As Integer, ByVal initialFormattedValue As Object, ByVal dataGridViewCellStyle As DataGridViewCellStyle)
        MyBase.InitializeEditingControl(rowIndex, initialFormattedValue, dataGridViewCellStyle)
        Dim txtEdit As TextBox = CType(DataGridView.EditingControl, TextBox)
        RemoveHandler txtEdit.KeyPress, AddressOf EditingControl_KeyPress
        AddHandler txtEdit.KeyPress, AddressOf EditingControl_KeyPress
    End Sub

    ''' <summary>
    ''' Shared, since the grid hands one editing text box to each of its text columns in turn.
    ''' </summary>
    Private Shared Sub EditingControl_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        Dim txtEdit As TextBox = CType(sender, TextBox)
        Dim column As DataGridViewNumericTextBoxColumn = TryCast(CType(sender, IDataGridViewEditingControl).EditingControlDataGridView.CurrentCell.OwningColumn, DataGridViewNumericTextBoxColumn)
        If column Is Nothing OrElse Char.IsControl(e.KeyChar) OrElse Char.IsDigit(e.KeyChar) Then Return
        Dim sOther As String = txtEdit.Text.Remove(txtEdit.SelectionStart, txtEdit.SelectionLength)
        If e.KeyChar = "-"c AndAlso txtEdit.SelectionStart = 0 AndAlso Not sOther.Contains("-") Then Return
        If e.KeyChar = "."c AndAlso column.AllowDecimal AndAlso Not sOther.Contains(".") Then Return
        e.Handled = True
    End Sub
End Class
