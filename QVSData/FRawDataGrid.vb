''' <summary>
''' Shows a whole table of the data database as it is stored (Data > Main Data Viewer (Raw)).
''' The caller sets the caption and binds the table to DataGridView1.
''' </summary>
Public Class FRawDataGrid

End Class
