' Hooks the order detail table's column-change event and singles out edits to the quantity column.
Partial Class dsPickSlipReport
    Partial Class OrderDetailDataTable

        ''' <summary>
        ''' Raised before the proposed value is stored, so the row still holds its old value here.
        ''' </summary>
        Private Sub OrderDetailDataTable_ColumnChanging(ByVal sender As System.Object, ByVal e As System.Data.DataColumnChangeEventArgs) Handles Me.ColumnChanging
            If (e.Column.ColumnName = Me.QtyColumn.ColumnName) Then
            End If
        End Sub

    End Class

End Class
