''' <summary>
''' Row header of the result grids: shows the row number held in Value as text, centred.
''' </summary>
Public Class myDataGridViewRowHeaderCell
    Inherits DataGridViewRowHeaderCell

    ''' <summary>
    ''' The base class paints background, border and selection, but the content foreground is masked
    ''' out of paintParts, so the default header text is not drawn under the centred text below.
    ''' </summary>
    Protected Overrides Sub Paint(ByVal graphics As Graphics, ByVal clipBounds As Rectangle, ByVal cellBounds As Rectangle, ByVal rowIndex As Integer, ByVal cellState As DataGridViewElementStates, ByVal value As Object, ByVal formattedValue As Object, ByVal errorText As String, ByVal cellStyle As DataGridViewCellStyle, ByVal advancedBorderStyle As DataGridViewAdvancedBorderStyle, ByVal paintParts As DataGridViewPaintParts)
        MyBase.Paint(graphics, clipBounds, cellBounds, rowIndex, cellState, value, formattedValue, errorText, cellStyle, advancedBorderStyle, paintParts And Not DataGridViewPaintParts.ContentForeground)
        ' value & "" turns Nothing into an empty string before CStr and Trim, so a row without a
        ' number paints nothing. The text is centred in the whole cellBounds.
        TextRenderer.DrawText(graphics, Trim(CStr(value & "")), cellStyle.Font, cellBounds, cellStyle.ForeColor, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
    End Sub
End Class
