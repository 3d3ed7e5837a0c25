''' <summary>
''' Declares a public class with no members, so instances carry no state or behavior.
''' </summary>
Public Class FBufferedImport

End Class
