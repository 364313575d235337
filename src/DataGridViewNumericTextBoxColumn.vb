''' <summary>
''' The item grid's number column: its cells take only what makes a number, digits, a minus sign
''' and, where AllowDecimal, one decimal point.
''' </summary>
Public Class DataGridViewNumericTextBoxColumn
    Inherits DataGridViewTextBoxColumn

    Public Property AllowDecimal As Boolean

    Public Sub New()
        CellTemplate = New DataGridViewNumericTextBoxCell
    End Sub

    Public Overrides Function Clone() As Object
        Dim column As DataGridViewNumericTextBoxColumn = MyBase.Clone()
        column.AllowDecimal = AllowDecimal
        Return column
    End Function
End Class

Public Class DataGridViewNumericTextBoxCell
    Inherits DataGridViewTextBoxCell

    Public Overrides Sub InitializeEditingControl(ByVal rowIndex As Integer, ByVal initialFormattedValue As Object, ByVal dataGridViewCellStyle As DataGridViewCellStyle)
        MyBase.InitializeEditingControl(rowIndex, initialFormattedValue, dataGridViewCellStyle)
        AddHandler DataGridView.EditingControl.KeyPress, AddressOf EditingControl_KeyPress
    End Sub

    Public Overrides Sub DetachEditingControl()
        RemoveHandler DataGridView.EditingControl.KeyPress, AddressOf EditingControl_KeyPress
        MyBase.DetachEditingControl()
    End Sub

    Private Sub EditingControl_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        Dim box As TextBox = sender
        ' The text as it would stand after the key, the selection replaced by it.
        Dim text As String = box.Text.Remove(box.SelectionStart, box.SelectionLength)
        Select Case e.KeyChar
            Case "0"c To "9"c
            Case "-"c
                e.Handled = box.SelectionStart > 0 Or text.Contains("-")
            Case "."c
                e.Handled = Not CType(OwningColumn, DataGridViewNumericTextBoxColumn).AllowDecimal Or text.Contains(".")
            Case Else
                e.Handled = Not Char.IsControl(e.KeyChar)
        End Select
    End Sub
End Class
