' Defines one shared project name string and a run of integer constants, numbered consecutively
' from 3 to 11, that other code can refer to by name.
Option Strict On
Option Explicit On

'File Description : Interop Language Library
Module Lang
    Public Const LNG_PROJECT As String = "DynaSchedule"
    ''' <summary>
    ''' Numbering starts at 3, and each following constant is one higher.
    ''' </summary>
    Public Const LNG_PREVIOUS_DATE As Integer = 3
    Public Const LNG_NEXT_DATE As Integer = 4
    Public Const LNG_DAY As Integer = 5
    Public Const LNG_WORK_WEEK As Integer = 6
    Public Const LNG_WEEK As Integer = 7
    Public Const LNG_MONTH As Integer = 8
    Public Const LNG_PRINT_PREVIEW As Integer = 9
    Public Const LNG_PRINT As Integer = 10
    Public Const LNG_ALL_EMPLOYEES As Integer = 11
End Module
