Option Explicit On
Option Strict On

''' <summary>
''' Ordered list of parsed objects kept in a VB Collection, so positions start at 1 and keys are the
''' IDs that Add hands out.
''' </summary>
Public Class JSONObjects
   Implements System.Collections.IEnumerable
    Private colRecords As New Collection
    '-----------------------------------------------------------------
    Public Function Add() As String
        Dim wsItem As New JSONObject
        Dim strItemID As String = ""
        Dim nItems As Integer = 0
        
        On Error Resume Next
        If (wsItem Is Nothing = False) Then

            With wsItem

                '  Get number of items, increment and format key
                nItems = colRecords.Count + 1
                ' Keys come from the count, e.g. the third object gets O00003; if that key is already
                ' taken after a delete, the number is raised until a free key is found.
                strItemID = "O" & Format(nItems, "00000")
                Do While colRecords.Contains(strItemID)
                    nItems = nItems + 1
                    strItemID = "O" & Format(nItems, "00000")
                Loop

                ' Set the item ID as the key in the collection
                .ID = strItemID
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

        ' A String is taken as a key. Anything else is converted to a 1-based position, and later
        ' items then move down one place.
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
    Default Public ReadOnly Property Item(ByVal Index As Object) As JSONObject
        Get
            ' A missing key or position raises an error here, whereas JSONPairs.Item returns
            ' Nothing instead.
            Item = CType(colRecords.Item(Index), JSONObject)
        End Get
    End Property

    ' Methods:
    '------------------------------------------------------------------
    Public Sub Clear()

        Dim nNumberOfRecords As Integer = 0

        On Error Resume Next
        If (colRecords.Count > 0) Then
            nNumberOfRecords = colRecords.Count
            ' Removing from the last position down means no remaining item shifts while the loop
            ' runs.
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
        GetEnumerator = colRecords.GetEnumerator()
    End Function

End Class	'JSONObjects
