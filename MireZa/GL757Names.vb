Partial Friend Class GL757Names
  '  Class deals with GL757 area names
  Private listNames As List(Of TI)
  ''' <summary>
  ''' Holds the sub-area names that GeoSubName and ReturnSubNameMatches index; FindGLGeoSubName
  ''' needs it to have at least 794 entries for every mapped code to resolve.
  ''' </summary>
  Private listSubNames As List(Of TI)
  ''' <summary>
  ''' The two numbered lists are only handed out by ReturnNumberedGeoList and
  ''' ReturnNumberedGeoSubList; no lookup or match function in this class reads them.
  ''' </summary>
  Private listNumberedNames As List(Of TI)
  Private listNumberedSubNames As List(Of TI)

  ''' <summary>
  ''' As the Default property, an instance can be indexed directly, so names(1580) yields the same
  ''' string as FindGLGeoName(1580): the name at listNames(157), or "*error*" for a code no Case
  ''' covers.
  ''' </summary>
  Default Friend ReadOnly Property GeoName(GLAreaNumber As Integer) As String
    Get
      Return FindGLGeoName(GLAreaNumber)
    End Get
  End Property
  ''' <summary>
  ''' Not a default property, so callers must name it; it returns FindGLGeoSubName's result,
  ''' "*error*" for unmapped codes, and throws if listSubNames is shorter than the index a code maps
  ''' to.
  ''' </summary>
  Friend ReadOnly Property GeoSubName(GLSubAreaNumber As Integer) As String
    Get
      Return FindGLGeoSubName(GLSubAreaNumber)
    End Get
  End Property
  ''' <summary>
  ''' These return the stored list itself, so a caller that changes it changes what the lookups see.
  ''' </summary>
  Friend Function ReturnGeoList() As List(Of TI)
    Return listNames
  End Function
  Friend Function ReturnGeoSubList() As List(Of TI)
    Return listSubNames
  End Function
  Friend Function ReturnNumberedGeoList() As List(Of TI)
    Return listNumberedNames
  End Function
  Friend Function ReturnNumberedGeoSubList() As List(Of TI)
    Return listNumberedSubNames
  End Function

  ''' <summary>
  ''' Scans listNames in order and builds new TI items from each matching entry's FirstEntry and
  ''' ItemData, so adding to or removing from the returned list leaves listNames untouched; matches
  ''' keep listNames order.
  ''' </summary>
  Friend Function ReturnNameMatches(ByVal NameToMatch As String) As List(Of TI)
    Dim list As New List(Of TI)
    For I As Integer = 0 To listNames.Count - 1
      ' Contains is ordinal and case-sensitive. An empty NameToMatch matches every name, and
      ' Nothing throws.
      If (listNames(I).FirstEntry.Contains(NameToMatch)) Then
        list.Add(New TI(listNames(I).FirstEntry, listNames(I).ItemData))
      End If
    Next
    Return list  ' ok to return an empty list
  End Function
  ''' <summary>
  ''' Same scan and Contains rules as ReturnNameMatches, applied to listSubNames; an entry whose
  ''' FirstEntry is Nothing would also throw when Contains is called on it.
  ''' </summary>
  Friend Function ReturnSubNameMatches(ByVal NameToMatch As String) As List(Of TI)
    Dim lstSub As New List(Of TI)
    For I As Integer = 0 To listSubNames.Count - 1
      If (listSubNames(I).FirstEntry.Contains(NameToMatch)) Then
        lstSub.Add(New TI(listSubNames(I).FirstEntry, listSubNames(I).ItemData))
      End If
    Next
    Return lstSub
  End Function

  Private Function FindGLGeoName(ByVal GLAreaNumber As Integer) As String
    ' Returned unchanged for any code no Case matches, including zero, negatives and 1581 to 1590.
    Dim retStr As String = "*error*"
    ' Codes map to list positions by integer division. The offset grows where single codes such as
    ' 1591 to 1633 take their own slots: 1580 \ 10 - 1 = 157, then 1591 takes 158.
    Select Case GLAreaNumber
      ' Any code in range counts, not only multiples of ten: 15 gives 15 \ 10 - 1 = 0, the same as
      ' 10.
      Case 10 To 1580
        retStr = listNames(GLAreaNumber \ 10 - 1).FirstEntry
      Case 1591
        retStr = listNames(158).FirstEntry
      Case 1592
        retStr = listNames(159).FirstEntry
      Case 1593
        retStr = listNames(160).FirstEntry
      Case 1594
        retStr = listNames(161).FirstEntry
      Case 1601
        retStr = listNames(162).FirstEntry
      Case 1602
        retStr = listNames(163).FirstEntry
      Case 1603
        retStr = listNames(164).FirstEntry
      Case 1610
        retStr = listNames(165).FirstEntry
      Case 1611
        retStr = listNames(166).FirstEntry
      Case 1621
        retStr = listNames(167).FirstEntry
      Case 1622
        retStr = listNames(168).FirstEntry
      Case 1623
        retStr = listNames(169).FirstEntry
      Case 1624
        retStr = listNames(170).FirstEntry
      Case 1625
        retStr = listNames(171).FirstEntry
      Case 1632
        retStr = listNames(172).FirstEntry
      Case 1633
        retStr = listNames(173).FirstEntry
      ' Codes 1634 to 1639 fall between the single codes and this range, so they hit no Case and
      ' return "*error*".
      Case 1640 To 1780
        ' 1640 gives 164 + 10 = 174, right after 1633 at 173.
        retStr = listNames(GLAreaNumber \ 10 + 10).FirstEntry
      ' 1780 gives 178 + 10 = 188, so 1791 and 1792 take 189 and 190; codes 1781 to 1790 and 1793
      ' to 1799 match no Case and return "*error*".
      Case 1791
        retStr = listNames(189).FirstEntry
      Case 1792
        retStr = listNames(190).FirstEntry
      Case 1800 To 7570
        ' 7570 gives 757 + 11 = 768, so listNames needs at least 769 entries or this throws.
        retStr = listNames(GLAreaNumber \ 10 + 11).FirstEntry
    End Select
    Return retStr
  End Function

  ''' <summary>
  ''' Works like FindGLGeoName but on sub-area codes, subtracting 1 before dividing by 100; gaps
  ''' between the ranges and the single codes, such as 15802 to 15910, also return "*error*".
  ''' </summary>
  Private Function FindGLGeoSubName(ByVal GLSubAreaNumber As Integer) As String
    Dim retStr As String = "*error*"
    Select Case GLSubAreaNumber
      Case 101 To 15801
        ' Subtracting 1 before dividing makes 101 to 200 share index 0. 15801 gives 158 - 1 = 157.
        retStr = listSubNames((GLSubAreaNumber - 1) \ 100 - 1).FirstEntry
      ' Single codes 15911 to 16331 take 158 to 197 in Case order, so inserting or dropping one
      ' here shifts every index after it, and the +34, +35 and +36 offsets below must change with
      ' it.
      Case 15911
        retStr = listSubNames(158).FirstEntry
      Case 15912
        retStr = listSubNames(159).FirstEntry
      Case 15913
        retStr = listSubNames(160).FirstEntry
      Case 15921
        retStr = listSubNames(161).FirstEntry
      Case 15922
        retStr = listSubNames(162).FirstEntry
      Case 15923
        retStr = listSubNames(163).FirstEntry
      Case 15924
        retStr = listSubNames(164).FirstEntry
      Case 15931
        retStr = listSubNames(165).FirstEntry
      Case 15932
        retStr = listSubNames(166).FirstEntry
      Case 15933
        retStr = listSubNames(167).FirstEntry
      Case 15941
        retStr = listSubNames(168).FirstEntry
      Case 15942
        retStr = listSubNames(169).FirstEntry
      Case 16011
        retStr = listSubNames(170).FirstEntry
      Case 16012
        retStr = listSubNames(171).FirstEntry
      Case 16013
        retStr = listSubNames(172).FirstEntry
      Case 16014
        retStr = listSubNames(173).FirstEntry
      Case 16021
        retStr = listSubNames(174).FirstEntry
      Case 16022
        retStr = listSubNames(175).FirstEntry
      Case 16023
        retStr = listSubNames(176).FirstEntry
      Case 16024
        retStr = listSubNames(177).FirstEntry
      Case 16031
        retStr = listSubNames(178).FirstEntry
      Case 16101
        retStr = listSubNames(179).FirstEntry
      Case 16111
        retStr = listSubNames(180).FirstEntry
      Case 16112
        retStr = listSubNames(181).FirstEntry
      Case 16211
        retStr = listSubNames(182).FirstEntry
      Case 16212
        retStr = listSubNames(183).FirstEntry
      Case 16221
        retStr = listSubNames(184).FirstEntry
      Case 16231
        retStr = listSubNames(185).FirstEntry
      Case 16232
        retStr = listSubNames(186).FirstEntry
      Case 16233
        retStr = listSubNames(187).FirstEntry
      Case 16234
        retStr = listSubNames(188).FirstEntry
      Case 16241
        retStr = listSubNames(189).FirstEntry
      Case 16242
        retStr = listSubNames(190).FirstEntry
      Case 16243
        retStr = listSubNames(191).FirstEntry
      Case 16244
        retStr = listSubNames(192).FirstEntry
      Case 16245
        retStr = listSubNames(193).FirstEntry
      Case 16246
        retStr = listSubNames(194).FirstEntry
      Case 16251
        retStr = listSubNames(195).FirstEntry
      Case 16321
        retStr = listSubNames(196).FirstEntry
      Case 16331
        retStr = listSubNames(197).FirstEntry
      Case 16401 To 17801
        ' 16401 gives 164 + 34 = 198, right after 16331 at 197.
        retStr = listSubNames((GLSubAreaNumber - 1) \ 100 + 34).FirstEntry
      ' 17801 gives 178 + 34 = 212, so 17911 and 17921 take 213 and 214.
      Case 17911
        retStr = listSubNames(213).FirstEntry
      Case 17921
        retStr = listSubNames(214).FirstEntry
      Case 18001 To 68901
        ' 18001 gives 180 + 35 = 215, right after 17921 at 214.
        retStr = listSubNames((GLSubAreaNumber - 1) \ 100 + 35).FirstEntry
      ' 68901 gives 689 + 35 = 724, so 68902 takes 725; it lies outside the range above, so only
      ' that exact code reaches it.
      Case 68902
        retStr = listSubNames(725).FirstEntry
      ' 69001 gives 690 + 36 = 726, right after 68902 at 725.
      Case 69001 To 75701
        ' 75701 gives 757 + 36 = 793, so listSubNames needs at least 794 entries.
        retStr = listSubNames((GLSubAreaNumber - 1) \ 100 + 36).FirstEntry
    End Select
    Return retStr
  End Function

End Class  'GL757Names()
