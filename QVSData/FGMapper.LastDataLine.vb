' Lets the user mark the selected grid row as the last input row to process, storing its
' zero-based index in MMapper.MMLastDataRow after a Yes/No confirmation; data imported from the
' display is refused with a message.
Partial Public Class FGMapper
    Inherits System.Windows.Forms.Form

    Delegate Sub FieldMappingCode(ByVal TagData As String, ByVal ColumnNo As Integer)

    Private Sub LastDataLinePosition(sender As Object, e As System.EventArgs) Handles cmnuLastDataLine.Click
        Dim i As Integer
        i = 0
        If dgvInputRows.SelectedCells.Count > 0 Then ' proceed....

            If m_bFromDisplay = True Then
                MessageBox.Show("Because the data was imported from the display the last data row settings has no effect.", MGeneral.AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                ' Only the first selected cell's row counts.
                i = dgvInputRows.SelectedCells(0).RowIndex
                ' Index 0 is rejected, so 0 can act as the cleared value.
                If i < 1 Then
                    MessageBox.Show("You cannot select the first row as the last row to use.", MGeneral.AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If

                ' The prompt shows a one-based number, so index 4 reads as row 5.
                If MessageBox.Show("You have selected tha last line to be processed as row number " & (i + 1) & ", the text of the first cell of that row being: " & Convert.ToString(dgvInputRows.Rows(i).Cells(0).Value) & vbCrLf & vbCrLf & "Please confirm this line as the last to be processed. (Answering No will reset the row anyway)", MGeneral.AppTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                    MMapper.MMLastDataRow = i
                Else
                    ' No clears any earlier setting.
                    MMapper.MMLastDataRow = 0
                End If
            End If
        End If
    End Sub

End Class
