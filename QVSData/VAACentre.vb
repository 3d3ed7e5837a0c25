''' <summary>
''' Holds one centre's name, a once-settable ID and its own VAVolcanoes list. VAACentres keys a
''' Collection of these by that ID, with Add creating each entry, Item and Delete reaching it by key
''' or 1-based position, and Clear emptying it.
''' </summary>
Public Class VAACentre

    Private m_strCentreName As String = ""
    Private m_classVolcanoes As New VAVolcanoes
    Private m_strID As String = ""

    Public Property VAACName() As String
        Get
            Return Me.m_strCentreName
        End Get
        Set(ByVal Value As String)
            Me.m_strCentreName = Value
        End Set
    End Property


    ''' <summary>
    ''' Returns the same instance on every call, so volcanoes added through it stay with this
    ''' centre.
    ''' </summary>
    Public Function Volcanoes() As VAVolcanoes

        Volcanoes = Me.m_classVolcanoes

    End Function

    Public Property ID() As String
        Get
            ID = Me.m_strID
        End Get
        Set(ByVal Value As String)
            ' A Static local in an instance member is kept per object, so only the first
            ' assignment sticks and later ones return silently; this keeps the ID equal to the
            ' collection key VAACentres.Add stores it under.
            Static bAlreadySet As Boolean
            If bAlreadySet Then Exit Property
            bAlreadySet = True
            Me.m_strID = Value
        End Set
    End Property

End Class

Public Class VAACentres

    Implements IEnumerable

    Private colRecords As New Collection

    Public Sub Add(ByVal CentreName As String, ByVal Identifier As String)

        Dim oItem As VAACentre
        Dim o As VAACentre
        Dim p As New VAACentre

        ' A repeated Identifier makes Collection.Add raise on the duplicate key; Resume Next
        ' swallows that error, so the existing centre is kept and the new one is dropped.
        On Error Resume Next

        With p
            .VAACName = CentreName
            .ID = Identifier
            colRecords.Add(p, .ID)
        End With

    End Sub

    Public Function Count() As Long
        Return colRecords.Count
    End Function

    Public Sub Delete(ByVal Index As Object)

        Dim intIndex As Integer
        Dim strKey As String = ""

        intIndex = 0

        ' A String is taken as a key and anything else is converted to an Integer 1-based
        ' position; unlike Item, a missing key or out-of-range position raises an error to the
        ' caller.
        If TypeOf Index Is String Then
            strKey = CType(Index, String)
            colRecords.Remove(strKey)
        Else
            intIndex = CType(Index, Integer)
            colRecords.Remove(intIndex)
        End If

    End Sub

    Default Public ReadOnly Property Item(ByVal Index As Object) As VAACentre
        Get
            Dim intIndex As Integer
            Dim oItem As VAACentre
            Dim strKey As String = ""

            intIndex = 0

            ' Any lookup failure, such as an unknown key or position 0, is caught and yields
            ' Nothing instead of an error.
            Try

                If TypeOf Index Is String Then
                    strKey = CType(Index, String)
                    oItem = TryCast(colRecords.Item(strKey), VAACentre)
                Else
                    intIndex = CType(Index, Integer)
                    oItem = TryCast(colRecords.Item(intIndex), VAACentre)
                End If

            Catch ex As Exception
                oItem = Nothing
            End Try

            Item = oItem
        End Get
    End Property


    Public Sub Clear()

        Dim Counter As Integer = 0

        On Error Resume Next
        If colRecords.Count > 0 Then
            Counter = colRecords.Count
            ' Removes from the last position down to 1 so that each removal leaves the remaining
            ' lower positions valid.
            Do While Counter >= 1
                colRecords.Remove(Counter)
                Counter -= 1
            Loop
        End If

    End Sub

    Public Function GetEnumerator() As System.Collections.IEnumerator _
                                       Implements IEnumerable.GetEnumerator
        Return colRecords.GetEnumerator
    End Function


End Class
