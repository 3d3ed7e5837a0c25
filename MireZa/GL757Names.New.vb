' The constructor creates four TI lists, then fills the name lists through CreateList and the
' sub-name lists through CreateSubList, passing True only for the numbered ones.
Partial Friend Class GL757Names

#Region "Fields"

    Public Sub New()
        MyBase.New()
        listNames = New List(Of TI)
        listSubNames = New List(Of TI)

        listNumberedNames = New List(Of TI)
        listNumberedSubNames = New List(Of TI)
        ' The lists are created above first because these calls receive them as arguments.
        CreateList(listNames, False)
        CreateList(listNumberedNames, True)
        CreateSubList(listSubNames, False)
        CreateSubList(listNumberedSubNames, True)
    End Sub
#End Region


End Class
