''' <summary>
''' Holds one name/value pair that ReadJSONString builds a character at a time through AddToName and
''' AddToValue. A value that is itself an object goes into ValueObjects instead of PairValue. ID is
''' the collection key given by JSONPairs.Add, and the Static flag in its setter keeps only the
''' first assignment for each instance.
''' </summary>
Public Class JSONPair

   Private m_strPairName As String = ""
   Private m_strPairValue As String = ""
   Private m_bIsStringValue As Boolean = False
   Private m_strID As String = ""
   Private m_jobj As JSONObjects = New JSONObjects

   Public Sub AddToName(ByVal sChar As Char)
      m_strPairName &= sChar
   End Sub

   Public ReadOnly Property PairName() As String
      Get
         Return m_strPairName
      End Get
   End Property

   Public Sub AddToValue(ByVal sChar As Char)
      m_strPairValue &= sChar
   End Sub

   Public ReadOnly Property PairValue() As String
      Get
         Return m_strPairValue
      End Get
   End Property

   Public Property IsString() As Boolean
      Get
         Return m_bIsStringValue
      End Get
      Set(ByVal Value As Boolean)
         m_bIsStringValue = Value
      End Set
   End Property

   Public Function ValueObjects() As JSONObjects
      Return m_jobj
   End Function

   Public Property ID() As String
      Get
         ID = m_strID
      End Get
      Set(ByVal Value As String)
         Static bLocked_ID As Boolean
         If Not bLocked_ID Then
            bLocked_ID = True
            m_strID = Value
         End If
      End Set
   End Property
End Class
