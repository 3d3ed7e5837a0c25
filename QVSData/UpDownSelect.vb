' A modal dialog lets the user pick a number with the nudSelect spinner within caller-set bounds.
' The caller sets the bounds and decimal places, shows the dialog, then reads the chosen value and
' ActionCancelled.
Option Explicit On

''' <summary>
''' Buttons only end the dialog, so its value and ActionCancelled stay readable afterwards.
''' </summary>
Friend Class UpDownSelect

    Private m_bCancelled As Boolean = False
    Friend WriteOnly Property MinValue As Decimal
        Set(Value As Decimal)
            ' A minimum at or above the current maximum is ignored, so order matters: to move the
            ' range to 150–200 from 0–100, set MaxValue before MinValue.
            If Value >= nudSelect.Maximum Then
                Exit Property
            End If
            ' The current value is raised into the new range before the minimum moves.
            If nudSelect.Value < Value Then nudSelect.Value = Value
            nudSelect.Minimum = Value
        End Set
    End Property
    Friend WriteOnly Property MaxValue As Decimal
        Set(Value As Decimal)
            If Value <= nudSelect.Minimum Then
                Exit Property
            End If
            If nudSelect.Value > Value Then nudSelect.Value = Value
            nudSelect.Maximum = Value
        End Set
    End Property
    Friend WriteOnly Property DecimalPlacesShown As Integer
        Set(Value As Integer)
            If Value >= 0 Then nudSelect.DecimalPlaces = Value
        End Set
    End Property
    Friend ReadOnly Property SelectedValueDecimal As Decimal
        Get
            Return nudSelect.Value
        End Get
    End Property
    Friend ReadOnly Property SelectedValueInteger As Integer
        Get
            ' The implicit Decimal-to-Integer conversion rounds to the nearest even number on
            ' halves, e.g. 2.5 gives 2 and 3.5 gives 4.
            Return nudSelect.Value
        End Get
    End Property
    Friend ReadOnly Property ActionCancelled As Boolean
        Get
            Return m_bCancelled
        End Get
    End Property
    Private Sub CancelAction(sender As Object, e As System.EventArgs) Handles cmdCancel.Click

        ' Setting DialogResult closes the modal dialog.
        m_bCancelled = True
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub OKAction(sender As Object, e As System.EventArgs) Handles cmdOK.Click

        m_bCancelled = False
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
End Class
