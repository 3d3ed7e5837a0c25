''' <summary>
''' Counters for a processing run. Every setter adds the assigned value instead of replacing it:
''' after NewRecords = 2 and then NewRecords = 3, NewRecords reads 5, and Deletions = Deletions
''' doubles the count.
''' </summary>
Public Class EventCounts
    ''' <summary>
    ''' These seven fields are the ones ClearCounts zeroes; each is read and accumulated through
    ''' exactly one property below.
    ''' </summary>
    Dim m_intDeletes As Integer
    Dim m_intDuplicates As Integer
    Dim m_intNewAlternatives As Integer
    Dim m_intForReview As Integer
    Dim m_intNewRecords As Integer
    Dim m_intRevisions As Integer
    Dim m_intExistingAlternates As Integer


    ''' <summary>
    ''' These three start at zero only when the object is created.
    ''' </summary>
    Dim m_intTotalIncomingRecords As Integer
    Dim m_intFailedNewRecords As Integer
    Dim m_intNZLookUps As Integer

    ''' <summary>
    ''' Zeroes seven counters; IncomingRecords, FailedNew and NZLookUps are not reset and keep
    ''' accumulating across calls.
    ''' </summary>
    Friend Sub ClearCounts()
        ' Zero goes straight into the fields because assigning 0 through the properties would add
        ' nothing and leave each count unchanged.
        m_intExistingAlternates = 0
        m_intNewRecords = 0
        m_intDuplicates = 0
        m_intNewAlternatives = 0
        m_intDeletes = 0
        m_intRevisions = 0
        m_intForReview = 0
    End Sub

    ''' <summary>
    ''' Because the setter adds, lowering a count means assigning a negative value: with Deletions
    ''' at 4, Deletions = -1 leaves it at 3.
    ''' </summary>
    Friend Property Deletions() As Integer
        Get
            Return m_intDeletes
        End Get
        Set(ByVal value As Integer)
            m_intDeletes += value
        End Set
    End Property

    Friend Property NewAlternatives() As Integer
        Get
            Return m_intNewAlternatives
        End Get
        Set(ByVal value As Integer)
            m_intNewAlternatives += value
        End Set
    End Property

    Friend Property Duplicates() As Integer
        Get
            Return m_intDuplicates
        End Get
        Set(ByVal value As Integer)
            ' Written as a plain sum rather than +=, with the same accumulating effect.
            m_intDuplicates = m_intDuplicates + value
        End Set
    End Property

    Friend Property ExistingAlternates() As Integer
        Get
            Return m_intExistingAlternates
        End Get
        Set(ByVal value As Integer)
            m_intExistingAlternates += value
        End Set
    End Property

    Friend Property ForReview() As Integer
        Get
            Return m_intForReview
        End Get
        Set(ByVal value As Integer)
            m_intForReview += value
        End Set
    End Property

    ''' <summary>
    ''' FailedNew is not cleared between runs, so after ClearCounts it can exceed NewRecords, which
    ''' only covers the current run.
    ''' </summary>
    Friend Property FailedNew() As Integer
        Get
            Return m_intFailedNewRecords
        End Get
        Set(ByVal value As Integer)
            m_intFailedNewRecords += value
        End Set
    End Property

    Friend Property NewRecords() As Integer
        Get
            Return m_intNewRecords
        End Get
        Set(ByVal value As Integer)
            m_intNewRecords = m_intNewRecords + value
        End Set
    End Property

    ''' <summary>
    ''' After two runs of 10 records each with ClearCounts between them, this reads 20 while
    ''' NewRecords reflects only the second run.
    ''' </summary>
    Friend Property IncomingRecords() As Integer
        Get
            Return m_intTotalIncomingRecords
        End Get
        Set(ByVal value As Integer)
            m_intTotalIncomingRecords = m_intTotalIncomingRecords + value
        End Set
    End Property

    Friend Property Revisions() As Integer
        Get
            ' The Me qualifier changes nothing; the getter and setter behave like the unqualified
            ' ones above.
            Return Me.m_intRevisions
        End Get
        Set(ByVal value As Integer)
            Me.m_intRevisions += value
        End Set
    End Property

    ''' <summary>
    ''' Like IncomingRecords, this total only grows unless negative values are assigned.
    ''' </summary>
    Friend Property NZLookUps() As Integer
        Get
            Return Me.m_intNZLookUps
        End Get
        Set(ByVal value As Integer)
            Me.m_intNZLookUps += value
        End Set
    End Property

End Class
