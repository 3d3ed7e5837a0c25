''' <summary>
''' Asks whether to locate Audacity, the sound editor that wave files are opened in, when its
''' location is not stored yet. Yes and No come back as the DialogResult.
''' </summary>
Public Class FAudacityInfo

End Class
