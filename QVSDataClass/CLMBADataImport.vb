' Declares CLMBADataImport as an empty class with no members or behaviour.
Imports DASMsgDialog
Imports QVSEventsHandlerClass
Imports MireZa
Imports QVSConfiguration


Public Class CLMBADataImport
End Class
