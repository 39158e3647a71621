''' <summary>
''' A DataGridView that draws consecutive equal cells of the columns named in MergeColumnNames as
''' one cell: the text only in the first row of the run (or the first row on screen) and no grid
''' line between the rows of the run.
''' </summary>
Public Class RowMergeView
    Inherits DataGridView

    Public MergeColumnNames As New List(Of String)

    Protected Overrides Sub OnCellPainting(ByVal e As DataGridViewCellPaintingEventArgs)
        If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 AndAlso MergeColumnNames.Contains(Columns(e.ColumnIndex).Name) Then
            Dim strVal As String = readValue(e.Value, "")
            Dim blFirst As Boolean = e.RowIndex = 0 OrElse e.RowIndex = FirstDisplayedScrollingRowIndex OrElse readValue(Rows(e.RowIndex - 1).Cells(e.ColumnIndex).Value, "") <> strVal
            Dim blLast As Boolean = e.RowIndex = Rows.Count - 1 OrElse readValue(Rows(e.RowIndex + 1).Cells(e.ColumnIndex).Value, "") <> strVal
            Dim blSel As Boolean = (e.State And DataGridViewElementStates.Selected) <> 0
            Using brBack As New SolidBrush(IIf(blSel, e.CellStyle.SelectionBackColor, e.CellStyle.BackColor)), pnGrid As New Pen(GridColor)
                e.Graphics.FillRectangle(brBack, e.CellBounds)
                e.Graphics.DrawLine(pnGrid, e.CellBounds.Right - 1, e.CellBounds.Top, e.CellBounds.Right - 1, e.CellBounds.Bottom - 1)
                If blLast Then e.Graphics.DrawLine(pnGrid, e.CellBounds.Left, e.CellBounds.Bottom - 1, e.CellBounds.Right - 1, e.CellBounds.Bottom - 1)
            End Using
            If blFirst Then
                TextRenderer.DrawText(e.Graphics, readValue(e.FormattedValue, ""), e.CellStyle.Font, e.CellBounds, _
                                      IIf(blSel, e.CellStyle.SelectionForeColor, e.CellStyle.ForeColor), TextFormatFlags.VerticalCenter Or TextFormatFlags.Left)
            End If
            e.Handled = True
        End If
        MyBase.OnCellPainting(e)
    End Sub

End Class
