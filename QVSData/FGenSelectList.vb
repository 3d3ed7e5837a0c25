''' <summary>
''' Works either on plain strings or on TT entries. Setting ItemsClassTT switches to TT mode.
''' </summary>
Public Class FGenSelectList
    Private m_bUserCancelled As Boolean = False
    Private m_strSelectedItem As String = ""
    Private m_classSelectedItem As QVSConfiguration.CfgLists.TT = Nothing
    Private listItems As New List(Of String)
    Private listclassItems As New List(Of QVSConfiguration.CfgLists.TT)
    Private m_bUsingClass As Boolean = False
    ' you can read this property to see which one the user has selected
    Public ReadOnly Property SelectedListItem() As String
        Get
            SelectedListItem = m_strSelectedItem
        End Get
    End Property
    Public ReadOnly Property SelectedClassItem() As QVSConfiguration.CfgLists.TT
        Get
            SelectedClassItem = m_classSelectedItem
        End Get
    End Property
    ''' <summary>
    ''' Entries added here are shown only in TT mode, and only if added before InitialiseValues
    ''' fills the list box.
    ''' </summary>
    Public Sub AddListItem(ByVal Description As String, ByVal JobCode As String)
        Dim loz As New QVSConfiguration.CfgLists.TT
        loz.FirstEntry = Description
        loz.SecondEntry = JobCode
        listclassItems.Add(loz)
    End Sub
    ''' <summary>
    ''' Removes only the first entry with this code, and only from the backing list. A code with no
    ''' match does nothing.
    ''' </summary>
    Public Sub RemoveListItem(ByVal JobCode As String)
        ' remove the selected listitem as it's been deleted
        Dim item As QVSConfiguration.CfgLists.TT
        Dim intindex As Integer = 0
        Dim bfound As Boolean = False
        ' The index is counted here and removal waits until after the loop, since removing inside
        ' For Each would break the enumeration.
        For Each item In listclassItems
            If item.SecondEntry = JobCode Then
                bfound = True
                Exit For
            End If
            intindex += 1
        Next
        ' remove it now
        If bfound = True Then
            listclassItems.RemoveAt(intindex)
        End If
    End Sub
    Public WriteOnly Property ItemsList() As List(Of String)
        Set(ByVal value As List(Of String))
            listItems = value
        End Set
    End Property
    Public WriteOnly Property ItemsClassTT() As List(Of QVSConfiguration.CfgLists.TT)
        Set(ByVal value As List(Of QVSConfiguration.CfgLists.TT))
            listclassItems = value
            m_bUsingClass = True
        End Set
    End Property
    ''' <summary>
    ''' Adds to the list box without clearing it, so a second call repeats every entry.
    ''' </summary>
    Public Sub InitialiseValues(ByVal ShowForm As Boolean)
        If m_bUsingClass = False Then
            ' load the list box with data
            If listItems.Count > 0 Then
                Dim str As String
                For Each str In listItems
                    lstItems.Items.Add(str)
                Next
            End If
        Else
            ' otherwise, work with class items
            If listclassItems.Count > 0 Then
                Dim lot As QVSConfiguration.CfgLists.TT
                For Each lot In listclassItems
                    lstItems.Items.Add(lot)
                Next
            End If
        End If
        If ShowForm = True Then
            ' display the form and do your thing
            Me.ShowDialog()
        End If
    End Sub
    Private Sub tsbtnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub tsbtnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbtnOK.Click
        ' nothing to use until an item is selected
        If lstItems.SelectedItem Is Nothing Then
            Exit Sub
        End If
        ' see which one was selected
        If m_bUsingClass = False Then
            m_strSelectedItem = lstItems.SelectedItem.ToString
        Else
            m_classSelectedItem = CType(lstItems.SelectedItem, QVSConfiguration.CfgLists.TT)
        End If
        ' Ending ShowDialog keeps the form, so the caller can still read the selected item.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub lstItems_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstItems.DoubleClick
        ' run acceptance code
        tsbtnOK.PerformClick()
    End Sub
End Class
