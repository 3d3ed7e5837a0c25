' Holds four private lookup functions of the partial class MireZa. Each one turns a Decimal
' longitude into a new RegionCodes, setting SeismicRegion, GeoAreaCode and SubAreaCode from the
' first Select Case range that contains the longitude. The GLRegions flag picks between two
' parallel Select Case blocks: one gives short codes and the other the extended form, over the
' same ranges. No state is shared, since each call builds and returns its own RegionCodes. The
' functions differ in where they split the longitude range and which code each piece gets.
Partial Public Class MireZa 

#Region "Private methods"


#Region "N865To870"

  ''' <summary>
  ''' Maps a longitude to the region and codes for this band. SeismicRegion is 40 in every case. A
  ''' longitude below -180 matches no case, so the RegionCodes is returned as constructed.
  ''' </summary>
  Private Function N865To870(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes

    ' A fresh RegionCodes is built on every call, and any field that no case sets keeps the value
    ' it had at construction.
    Dim _return As RegionCodes = New RegionCodes

    ' When GLRegions is False the short codes are used. Otherwise the extended form is used: GeoAreaCode
    ' is the short code times 10 and SubAreaCode is that times 10 plus 1, so 634 becomes 6340 and
    ' 63401.
    If GLRegions = False Then

      ' Select Case tests the ranges top to bottom and takes the first match. For example, Lon 50
      ' falls in 35 To 69.99999 and gives 644, and Lon -20 falls in -75 To -10.00001 and gives
      ' 633.
      Select Case Lon
        ' 0 - 180 evaluates to -180, so this range starts at -180 inclusive.
        Case 0 - 180 To -75.00001D
          _return.SeismicRegion = 40
          _return.GeoAreaCode = 634
          _return.SubAreaCode = 634
        Case -75 To -10.00001D
          _return.SeismicRegion = 40
          _return.GeoAreaCode = 633
          _return.SubAreaCode = 633
        Case -10 To 34.99999D
          _return.SeismicRegion = 40
          _return.GeoAreaCode = 641
          _return.SubAreaCode = 641
        Case 35 To 69.99999D
          _return.SeismicRegion = 40
          _return.GeoAreaCode = 644
          _return.SubAreaCode = 644
        Case 70 To 119.99999D
          _return.SeismicRegion = 40
          _return.GeoAreaCode = 651
          _return.SubAreaCode = 651
        Case 120 To 169.99999D
          _return.SeismicRegion = 40
          _return.GeoAreaCode = 633
          _return.SubAreaCode = 633
        ' This case has no upper bound, so any longitude of 170 or more lands here, values above
        ' 180 included. Lon 175 gives 634, the same code as the westmost range.
        Case Is >= 170
          _return.SeismicRegion = 40
          _return.GeoAreaCode = 634
          _return.SubAreaCode = 634

      End Select

    Else

      ' These ranges match the short-code block above, with only the codes changed. For example,
      ' Lon 100 gives GeoAreaCode 6510 and SubAreaCode 65101.
      Select Case Lon
        Case 0 - 180 To -75.00001D
          _return.SeismicRegion = 40
          _return.GeoAreaCode = 6340
          _return.SubAreaCode = 63401
        Case -75 To -10.00001D
          _return.SeismicRegion = 40
          _return.GeoAreaCode = 6330
          _return.SubAreaCode = 63301
        Case -10 To 34.99999D
          _return.SeismicRegion = 40
          _return.GeoAreaCode = 6410
          _return.SubAreaCode = 64101
        Case 35 To 69.99999D
          _return.SeismicRegion = 40
          _return.GeoAreaCode = 6440
          _return.SubAreaCode = 64401
        Case 70 To 119.99999D
          _return.SeismicRegion = 40
          _return.GeoAreaCode = 6510
          _return.SubAreaCode = 65101
        Case 120 To 169.99999D
          _return.SeismicRegion = 40
          _return.GeoAreaCode = 6330
          _return.SubAreaCode = 63301
        Case Is >= 170
          _return.SeismicRegion = 40
          _return.GeoAreaCode = 6340
          _return.SubAreaCode = 63401

      End Select

    End If

    Return _return

  End Function
#End Region

#Region "N870To875"

  ''' <summary>
  ''' Up to 70 this keeps the same ranges and codes as N865To870. Above that, 70 To 99.99999 gives
  ''' 651 and everything from 100 upward gives 633, so 634 is reached only from -180 up to
  ''' -75.00001. A longitude below -180 matches no case, and the RegionCodes comes back as
  ''' constructed.
  ''' </summary>
  Private Function N870To875(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes

    Dim _return As RegionCodes = New RegionCodes

    ' GLRegions False selects the short codes, and True selects the extended GeoAreaCode and
    ' SubAreaCode pairs.
    If GLRegions = False Then

      Select Case Lon
        Case 0 - 180 To -75.00001D
          _return.SeismicRegion = 40
          _return.GeoAreaCode = 634
          _return.SubAreaCode = 634
        Case -75 To -10.00001D
          _return.SeismicRegion = 40
          _return.GeoAreaCode = 633
          _return.SubAreaCode = 633
        Case -10 To 34.99999D
          _return.SeismicRegion = 40
          _return.GeoAreaCode = 641
          _return.SubAreaCode = 641
        Case 35 To 69.99999D
          _return.SeismicRegion = 40
          _return.GeoAreaCode = 644
          _return.SubAreaCode = 644
        Case 70 To 99.99999D
          _return.SeismicRegion = 40
          _return.GeoAreaCode = 651
          _return.SubAreaCode = 651
        ' This range is open upward, so Lon 100, 150 and 175 all give 633. By contrast, N865To870
        ' gives 651 for 100 and 634 for 175.
        Case Is >= 100
          _return.SeismicRegion = 40
          _return.GeoAreaCode = 633
          _return.SubAreaCode = 633

      End Select

    Else

      Select Case Lon
        Case 0 - 180 To -75.00001D
          _return.SeismicRegion = 40
          _return.GeoAreaCode = 6340
          _return.SubAreaCode = 63401
        Case -75 To -10.00001D
          _return.SeismicRegion = 40
          _return.GeoAreaCode = 6330
          _return.SubAreaCode = 63301
        Case -10 To 34.99999D
          _return.SeismicRegion = 40
          _return.GeoAreaCode = 6410
          _return.SubAreaCode = 64101
        Case 35 To 69.99999D
          _return.SeismicRegion = 40
          _return.GeoAreaCode = 6440
          _return.SubAreaCode = 64401
        Case 70 To 99.99999D
          _return.SeismicRegion = 40
          _return.GeoAreaCode = 6510
          _return.SubAreaCode = 65101
        ' This is the extended counterpart of the open range above: every longitude of 100 or more
        ' gives 6330 and 63301.
        Case Is >= 100
          _return.SeismicRegion = 40
          _return.GeoAreaCode = 6330
          _return.SubAreaCode = 63301

      End Select

    End If

    Return _return

  End Function
#End Region

#Region "N875To880"

  ''' <summary>
  ''' Maps exactly as N870To875 does, range for range and code for code, in both the short and
  ''' extended blocks. For example, Lon 175 gives 633 here and 634 in N865To870.
  ''' </summary>
  Private Function N875To880(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes

    Dim _return As RegionCodes = New RegionCodes

    If GLRegions = False Then

      Select Case Lon
        Case 0 - 180 To -75.00001D
          _return.SeismicRegion = 40
          _return.GeoAreaCode = 634
          _return.SubAreaCode = 634
        Case -75 To -10.00001D
          _return.SeismicRegion = 40
          _return.GeoAreaCode = 633
          _return.SubAreaCode = 633
        Case -10 To 34.99999D
          _return.SeismicRegion = 40
          _return.GeoAreaCode = 641
          _return.SubAreaCode = 641
        Case 35 To 69.99999D
          _return.SeismicRegion = 40
          _return.GeoAreaCode = 644
          _return.SubAreaCode = 644
        Case 70 To 99.99999D
          _return.SeismicRegion = 40
          _return.GeoAreaCode = 651
          _return.SubAreaCode = 651
        Case Is >= 100
          _return.SeismicRegion = 40
          _return.GeoAreaCode = 633
          _return.SubAreaCode = 633

      End Select

    Else

      Select Case Lon
        Case 0 - 180 To -75.00001D
          _return.SeismicRegion = 40
          _return.GeoAreaCode = 6340
          _return.SubAreaCode = 63401
        Case -75 To -10.00001D
          _return.SeismicRegion = 40
          _return.GeoAreaCode = 6330
          _return.SubAreaCode = 63301
        Case -10 To 34.99999D
          _return.SeismicRegion = 40
          _return.GeoAreaCode = 6410
          _return.SubAreaCode = 64101
        Case 35 To 69.99999D
          _return.SeismicRegion = 40
          _return.GeoAreaCode = 6440
          _return.SubAreaCode = 64401
        Case 70 To 99.99999D
          _return.SeismicRegion = 40
          _return.GeoAreaCode = 6510
          _return.SubAreaCode = 65101
        Case Is >= 100
          _return.SeismicRegion = 40
          _return.GeoAreaCode = 6330
          _return.SubAreaCode = 63301

      End Select

    End If

    Return _return

  End Function
#End Region

#Region "N880To900"

  ''' <summary>
  ''' Has a single open range per block, so every longitude of -180 or more gets SeismicRegion 40
  ''' and code 633, or 6330 and 63301 in the extended form. Only a longitude below -180 leaves the
  ''' RegionCodes as constructed.
  ''' </summary>
  Private Function N880To900(ByVal Lon As Decimal, ByVal GLRegions As Boolean) As RegionCodes

    Dim _return As RegionCodes = New RegionCodes

    If GLRegions = False Then

      Select Case Lon
        ' 0 - 180 is -180, so this one case covers the whole range from -180 upward.
        Case Is >= 0 - 180
          _return.SeismicRegion = 40
          _return.GeoAreaCode = 633
          _return.SubAreaCode = 633

      End Select

    Else

      Select Case Lon
        Case Is >= 0 - 180
          _return.SeismicRegion = 40
          _return.GeoAreaCode = 6330
          _return.SubAreaCode = 63301

      End Select

    End If

    ' The result depends only on the GLRegions flag once Lon is at least -180. For example, Lon 0
    ' and Lon 179 both give 633.
    Return _return

  End Function
#End Region


#End Region


End Class
