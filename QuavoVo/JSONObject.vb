' Holds one parsed object as its JSONPairs plus the key ID given by JSONObjects.Add. The Static
' flag lets only the first ID assignment take effect for each instance.
Option Explicit On
Option Strict On

Public Class JSONObject

   Private m_strID As String = ""
   Private m_cPairs As JSONPairs = New JSONPairs

   Public Function Pairs() As JSONPairs
       Return m_cPairs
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
