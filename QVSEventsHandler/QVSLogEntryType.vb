''' <summary>
''' Log entry kinds; the logger maps each to a label, some to session counters.
''' </summary>
Public Enum QVSLogEntryType As Integer
    qetOperationalError = 0
    qetDatabaseError = 1
    qetGeneralError = 2
    qetWarning = 3
    qetInformation = 4
    qetSuccessAudit = 8
    qetFailureAudit = 16
    qetMessageOnly = 32
    qetUnknown = 99
End Enum
