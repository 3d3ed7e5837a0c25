Partial Public Class MireZa

    ''' <summary>
    ''' Latitude band -51 up to -50.5. The seismic and geographic regions are laid out on whole-degree
    ''' cells, and the two half-degree bands of one cell hold the same table (as S500To495 and
    ''' S495To490, S240To235 and S235To230, or S260To255 and S255To250 do), so this band gives
    ''' what its other half, S505To500 (-50.5 up to -50), gives for the same longitude.
    ''' </summary>
    Private Function S510to505(ByVal Lon As Decimal, ByVal glr As Boolean) As RSRV
        Return S505To500(Lon, glr)
    End Function

    ''' <summary>
    ''' Latitude band -24.5 up to -24: the northern half of the cell -25 to -24, whose southern half
    ''' is S250To245 (-25 up to -24.5). Both halves of a cell hold the same table, see S510to505.
    ''' </summary>
    Private Function S245to240(ByVal Lon As Decimal, ByVal glr As Boolean) As RSRV
        Return S250To245(Lon, glr)
    End Function
End Class
