''' <summary>
''' Shows a whole table of the data database as it is stored (Data > Main Data Viewer (Raw)).
''' The caller sets the caption and binds the table to DataGridView1.
''' </summary>
Public Class FRawDataGrid

    Private Sub RowCountChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.DataBindingComplete
        sslblRows.Text = DataGridView1.Rows.Count.ToString & " rows"
    End Sub

End Class
