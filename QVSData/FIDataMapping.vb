''' <summary>
''' Declares a public class that code in other assemblies can reference and instantiate.
''' </summary>
Public Class FIDataMapping

End Class
