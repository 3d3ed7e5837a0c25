' Keyed collection of JSONPair objects held in a VB Collection. Add makes an empty pair and
' returns its key, which ReadJSONString keeps in strings and later passes back to Item to reach
' the same pair. Enumeration yields the pairs in the order they were added.
Option Explicit On
Option Strict On

Public Class JSONPairs
   Implements System.Collections.IEnumerable
    Private colRecords As New Collection
    '-----------------------------------------------------------------
    Public Function Add() As String
        Dim wsItem As New JSONPair
        Dim strItemID As String = ""
        Dim nItems As Integer = 0

        On Error Resume Next
        If (wsItem Is Nothing = False) Then

            With wsItem

                '  Get number of items, increment and format key
                nItems = colRecords.Count + 1
                ' Same count-based keys as JSONObjects.Add; after a delete the number is stepped
                ' past any key still in use.
                strItemID = "P" & Format(nItems, "00000")
                Do While colRecords.Contains(strItemID)
                    nItems = nItems + 1
                    strItemID = "P" & Format(nItems, "00000")
                Loop

                ' Set the item ID as the key in the collection
                .ID = strItemID
                ' The key is written both to the pair's ID and to the Collection, so Item(key) and
                ' pair.ID always agree.
                colRecords.Add(wsItem, .ID)

            End With     'wsItem

            Add = strItemID

        End If
    End Function    'Add()
    '-----------------------------------------------------------------
    Public Function Count() As Long
        Count = colRecords.Count
    End Function	' Count
    '-----------------------------------------------------------------
    Public Sub Delete(ByVal Index As Object)

        Dim strKey As String = ""
        Dim nIndex As Integer = 0

        If (TypeOf Index Is String) Then
            strKey = CStr(Index)
            colRecords.Remove(strKey)
        Else
            nIndex = CInt(Index)
            colRecords.Remove(nIndex)
        End If

    End Sub
    '------------------------------------------------------------------
    ' Property methods:
    '------------------------------------------------------------------
   Default Public ReadOnly Property Item(ByVal Index As Object) As JSONPair
      Get

         Dim strKey As String = ""
         Dim nIndex As Integer = 0

         ' A String index is looked up as a key, and anything else is converted to a 1-based
         ' position. A missing key, a bad position or a failed conversion gives Nothing rather
         ' than an exception, so a caller that chains a member call on the result fails at that
         ' call instead.
         Try

            If (TypeOf Index Is String) Then
               strKey = CStr(Index)
               Item = TryCast(colRecords.Item(strKey), JSONPair)
               Exit Property
            End If

            nIndex = CInt(Index)
            Item = TryCast(colRecords.Item(nIndex), JSONPair)

         Catch ex As Exception
            Item = Nothing
         End Try

      End Get
   End Property

    ' Methods:
    '------------------------------------------------------------------
    Public Sub Clear()

        Dim nNumberOfRecords As Integer = 0

        On Error Resume Next
        If (colRecords.Count > 0) Then
            ' Removing from the last position down keeps each remaining position valid while the
            ' count shrinks.
            nNumberOfRecords = colRecords.Count
            While (nNumberOfRecords >= 1)
                colRecords.Remove(nNumberOfRecords)
                nNumberOfRecords = nNumberOfRecords - 1
            End While
        End If

    End Sub
    '***********************************************************
    ' implement the enumerator:
    '************************************************************
    Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
        ' Callers reset this enumerator, step it with MoveNext and cast Current to JSONPair
        ' themselves.
        GetEnumerator = colRecords.GetEnumerator()
    End Function

End Class	'JSONPairs
