''' <summary>
''' Holds a fixed table of fifty seismic region names, numbered 1 to 50, in two parallel lists of TI
''' items. One list has the plain names, and the other puts each name after its two-digit number and
''' a dash. The constructor fills both lists through one shared builder, so they hold the same
''' regions in the same order, with position equal to region number minus one. The indexer reads the
''' plain list by region number. The two Return functions hand the lists themselves to callers.
''' </summary>
Friend Class FESRNames

#Region "Class Variables"
    ''' <summary>
    ''' Plain region names, one TI per region at index number minus one; filled once by the
    ''' constructor and returned by reference from ReturnRegionsList.
    ''' </summary>
    Private listNames As New List(Of TI)
    ''' <summary>
    ''' Same regions as listNames in the same order, but with text such as "07-Caribbean Loop";
    ''' returned by reference from ReturnNumberedRegionsList.
    ''' </summary>
    Private listNumberedNames As New List(Of TI)

#End Region

#Region "Public methods"

    ''' <summary>
    ''' Region numbers are 1-based: SRNumber 3 reads index 2, the TI built from "Oregon - California
    ''' and Nevada". Zero or negative numbers give "*error*". A number above the list count, 51 or
    ''' more, is not checked here and raises the list's ArgumentOutOfRangeException.
    ''' </summary>
    Default Friend ReadOnly Property AreaName(ByVal SRNumber As Integer) As String
        Get
            If listNames.Count > 0 AndAlso SRNumber > 0 Then
                Return listNames(SRNumber - 1).FirstEntry
            End If
            Return "*error*"
        End Get
    End Property

    ''' <summary>
    ''' Returns the internal list, not a copy, so any change a caller makes to it also changes what
    ''' the indexer reads.
    ''' </summary>
    Friend Function ReturnRegionsList() As List(Of TI)
        Return listNames
    End Function

    ''' <summary>
    ''' Returns the internal numbered list itself, so edits by the caller persist in this instance.
    ''' </summary>
    Friend Function ReturnNumberedRegionsList() As List(Of TI)
        Return listNumberedNames
    End Function

#End Region

#Region "Private methods"
    Private Sub LoadSeismicRegions()
        '
        ' This sub adds all the codes and their associated descriptions to the listNames collection
        '
        listNames.Clear()
        ' Clearing first keeps the count at fifty if this runs again, so index number minus one
        ' still finds the right region.
        CreateList(listNames, False)
    End Sub

    Private Sub LoadNumberedSeismicRegions()
        listNumberedNames.Clear()
        ' True adds the "NN-" prefix; the numbers passed to TI are the same as those in the plain
        ' list.
        CreateList(listNumberedNames, True)
    End Sub

    ''' <summary>
    ''' Fills the list specified with the names and numbers 
    ''' of the seismic regions
    ''' </summary>
    ''' <param name="lofn">The list to fill</param>
    ''' <param name="NumberedName">Determines 
    ''' if numbers are to be put in front of the names</param>
    Private Sub CreateList(ByRef lofn As List(Of TI), ByVal NumberedName As Boolean)
        ' Entries must stay in ascending number order with none skipped, because AreaName finds a
        ' region by its position, not by the number stored in its TI. IIf evaluates both branches
        ' and returns Object, hence CStr. With NumberedName True this entry becomes "01-Alaska and
        ' Aleutian arc".
        lofn.Add(New TI(CStr(IIf(NumberedName, "01-", "")) & "Alaska and Aleutian arc", 1))
        lofn.Add(New TI(CStr(IIf(NumberedName, "02-", "")) & "Southeastern Alaska to Washington", 2))
        lofn.Add(New TI(CStr(IIf(NumberedName, "03-", "")) & "Oregon - California and Nevada", 3))
        lofn.Add(New TI(CStr(IIf(NumberedName, "04-", "")) & "Baja California and Gulf of California", 4))
        lofn.Add(New TI(CStr(IIf(NumberedName, "05-", "")) & "Mexico - Guatemala Area", 5))
        lofn.Add(New TI(CStr(IIf(NumberedName, "06-", "")) & "Central America", 6))
        lofn.Add(New TI(CStr(IIf(NumberedName, "07-", "")) & "Caribbean Loop", 7))
        lofn.Add(New TI(CStr(IIf(NumberedName, "08-", "")) & "Andean South America", 8))
        lofn.Add(New TI(CStr(IIf(NumberedName, "09-", "")) & "Extreme South America", 9))
        lofn.Add(New TI(CStr(IIf(NumberedName, "10-", "")) & "Southern Antilles", 10))
        lofn.Add(New TI(CStr(IIf(NumberedName, "11-", "")) & "New Zealand Region", 11))
        lofn.Add(New TI(CStr(IIf(NumberedName, "12-", "")) & "Kermadec - Tonga - Samoa Basin Area", 12))
        lofn.Add(New TI(CStr(IIf(NumberedName, "13-", "")) & "Fiji Islands Area", 13))
        lofn.Add(New TI(CStr(IIf(NumberedName, "14-", "")) & "Vanuatu Islands", 14))
        lofn.Add(New TI(CStr(IIf(NumberedName, "15-", "")) & "Bismarck and Solomon Islands", 15))
        lofn.Add(New TI(CStr(IIf(NumberedName, "16-", "")) & "New Guinea", 16))
        lofn.Add(New TI(CStr(IIf(NumberedName, "17-", "")) & "Caroline Islands Area", 17))
        lofn.Add(New TI(CStr(IIf(NumberedName, "18-", "")) & "Guam to Japan", 18))
        lofn.Add(New TI(CStr(IIf(NumberedName, "19-", "")) & "Japan - Kuril Islands - Kamchatka Peninsula", 19))
        lofn.Add(New TI(CStr(IIf(NumberedName, "20-", "")) & "Southwestern Japan and Ryukyu Islands", 20))
        lofn.Add(New TI(CStr(IIf(NumberedName, "21-", "")) & "Taiwan Area", 21))
        lofn.Add(New TI(CStr(IIf(NumberedName, "22-", "")) & "Philippine Islands", 22))
        lofn.Add(New TI(CStr(IIf(NumberedName, "23-", "")) & "Borneo - Sulawesi", 23))
        lofn.Add(New TI(CStr(IIf(NumberedName, "24-", "")) & "Sunda Arc", 24))
        lofn.Add(New TI(CStr(IIf(NumberedName, "25-", "")) & "Myanmar and Southeast Asia", 25))
        lofn.Add(New TI(CStr(IIf(NumberedName, "26-", "")) & "India - Xizand - Sichuan - Yunnan", 26))
        lofn.Add(New TI(CStr(IIf(NumberedName, "27-", "")) & "Southern Xinjiang to Gansu", 27))
        lofn.Add(New TI(CStr(IIf(NumberedName, "28-", "")) & "Lake Issyk-Kul to Lake Baykal", 28))
        lofn.Add(New TI(CStr(IIf(NumberedName, "29-", "")) & "Western Asia", 29))
        lofn.Add(New TI(CStr(IIf(NumberedName, "30-", "")) & "Middle East - Crimea - Eastern Balkans", 30))
        lofn.Add(New TI(CStr(IIf(NumberedName, "31-", "")) & "Western Mediterranean Area", 31))
        lofn.Add(New TI(CStr(IIf(NumberedName, "32-", "")) & "Atlantic Ocean", 32))
        lofn.Add(New TI(CStr(IIf(NumberedName, "33-", "")) & "Indian Ocean", 33))
        lofn.Add(New TI(CStr(IIf(NumberedName, "34-", "")) & "Eastern North America", 34))
        lofn.Add(New TI(CStr(IIf(NumberedName, "35-", "")) & "Eastern South America", 35))
        lofn.Add(New TI(CStr(IIf(NumberedName, "36-", "")) & "Northwestern Europe", 36))
        lofn.Add(New TI(CStr(IIf(NumberedName, "37-", "")) & "Africa", 37))
        lofn.Add(New TI(CStr(IIf(NumberedName, "38-", "")) & "Australia", 38))
        lofn.Add(New TI(CStr(IIf(NumberedName, "39-", "")) & "Pacific Basin", 39))
        lofn.Add(New TI(CStr(IIf(NumberedName, "40-", "")) & "Arctic Zone", 40))
        lofn.Add(New TI(CStr(IIf(NumberedName, "41-", "")) & "Eastern Asia", 41))
        lofn.Add(New TI(CStr(IIf(NumberedName, "42-", "")) & "Northeastern Asia - Northern Alaska to Greenland", 42))
        lofn.Add(New TI(CStr(IIf(NumberedName, "43-", "")) & "Southeastern & Antarctic Pacific Ocean", 43))
        lofn.Add(New TI(CStr(IIf(NumberedName, "44-", "")) & "Galapagos Islands Area", 44))
        lofn.Add(New TI(CStr(IIf(NumberedName, "45-", "")) & "Macquarie Loop", 45))
        lofn.Add(New TI(CStr(IIf(NumberedName, "46-", "")) & "Andaman Islands to Sumatra", 46))
        lofn.Add(New TI(CStr(IIf(NumberedName, "47-", "")) & "Baluchistan", 47))
        lofn.Add(New TI(CStr(IIf(NumberedName, "48-", "")) & "Hindu Kush and Pamir Area", 48))
        lofn.Add(New TI(CStr(IIf(NumberedName, "49-", "")) & "Northern Eurasia", 49))
        lofn.Add(New TI(CStr(IIf(NumberedName, "50-", "")) & "Antarctica", 50))
    End Sub


#End Region

#Region "New"

    ''' <summary>
    ''' Both lists are built here, so every instance is fully loaded before any property or function
    ''' is used.
    ''' </summary>
    Public Sub New()
        LoadSeismicRegions()
        LoadNumberedSeismicRegions()
    End Sub

#End Region

End Class
