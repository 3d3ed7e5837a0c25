''' <summary>
''' Gathers the job code strings as shared constants so other code can use one fixed spelling of
''' each code instead of repeated literals; each of the 27 values differs from the others. As
''' `Const` values they are copied into callers at compile time, so changing one means rebuilding
''' the code that uses it.
''' </summary>
Public Class JobConstants

    Public Const JOB_ANSS As String = "ANSS"

    ''' <summary>
    ''' The value does not match the name's suffix, so callers should not derive a code from the
    ''' constant's name.
    ''' </summary>
    Public Const JOB_CA As String = "NRCAN"

    Public Const JOB_CENT As String = "CENT"

    Public Const JOB_EM As String = "EMSC"

    Public Const JOB_GP As String = "GFZP"

    Public Const JOB_GR As String = "GRNOA"

    Public Const JOB_IC As String = "ICE"

    Public Const JOB_IR As String = "IRAN"

    Public Const JOB_JP As String = "JMA"

    Public Const JOB_LD As String = "LDEO"

    Public Const JOB_NZ As String = "NEWZ"

    Public Const JOB_OKE As String = "OKLA"

    Public Const JOB_OZ As String = "AUST"

    Public Const JOB_SP As String = "ESPANA"

    Public Const JOB_CH As String = "SWISS"

    Public Const JOB_TEMP As String = "TEMP"

    Public Const JOB_TH As String = "THAI"

    Public Const JOB_TU As String = "TURK"

    Public Const JOB_TW As String = "TAIW"

    Public Const JOB_UK As String = "BGSUK"

    Public Const JOB_US30M2 As String = "US30M2"

    Public Const JOB_US30M4 As String = "US30M4"

    ''' <summary>
    ''' The value pads the number to two digits ("US07M1") while the name does not, as on the next
    ''' two constants.
    ''' </summary>
    Public Const JOB_US7M1 As String = "US07M1"

    Public Const JOB_US7M2 As String = "US07M2"

    Public Const JOB_US7M4 As String = "US07M4"

    Public Const JOB_UTAH As String = "UTAH"

    Public Const JOB_WASH As String = "WASH"

End Class
