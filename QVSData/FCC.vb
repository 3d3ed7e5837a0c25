''' <summary>
''' Shared string constants: one option label in angle brackets, and brace-wrapped tokens for DATE,
''' MAGBAND, LATBAND, LONBAND and their 10 variants, LOCATION and DEPTHS. Tokens joined by a slash
''' combine two groupings in that order.
''' </summary>
Public Class FCC
    Public Const fccONEFOLDER As String = "<Only one folder>"
    Public Const fccDATE As String = "{DATE}"
    Public Const fccDATE_MAGBAND As String = "{DATE/MAGBAND}"
    Public Const fccMAGBAND As String = "{MAGBAND}"
    Public Const fccMAGBAND_DATE As String = "{MAGBAND/DATE}"
    Public Const fccLAT_BAND As String = "{LATBAND}"
    Public Const fccLAT_BAND10 As String = "{LATBAND10}"
    Public Const fccLON_BAND As String = "{LONBAND}"
    Public Const fccLON_BAND10 As String = "{LONBAND10}"
    Public Const fccLATLON_BANDS As String = "{LATBAND/LONBAND}"
    Public Const fccLATLON_BANDS10 As String = "{LATBAND10/LONBAND10}"
    Public Const fccLOCATION As String = "{LOCATION}"
    Public Const fccDEPTHS As String = "{DEPTHS(10,20,30 etc)}"
End Class
