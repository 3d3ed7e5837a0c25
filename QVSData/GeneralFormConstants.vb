' Integer codes that identify the file formats and line kinds handled elsewhere in the program,
' including the unsupported and unknown cases.
Option Explicit On
Option Strict On

Module GeneralFormConstants
    'Various file formats from which to choose
    Friend Const FORMAT_OLDCAT_CSV As Integer = 1
    Friend Const FORMAT_NEWCAT_CSV As Integer = 2
    Friend Const FORMAT_NEWCAT_QUAKEML As Integer = 3
    Friend Const FORMAT_NEWCAT_GEOJSON As Integer = 4
    Friend Const FORMAT_OLDCATSEARCH As Integer = 7
    Friend Const FORMAT_DATA As Integer = 8
    Friend Const FORMAT_HEADERLINE As Integer = 9
    Friend Const FORMAT_UNSUPPORTED As Integer = 10
    Friend Const FORMAT_UNKNOWN As Integer = 100


End Module
