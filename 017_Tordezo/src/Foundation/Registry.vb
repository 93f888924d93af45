' Reads and writes registry values under the current-user or local-machine hive, building each key
' path as hive, section and subsection joined by backslashes. The short overloads fill in the
' section with the application's own versioned path, so most callers only give a subsection and a
' value name. Booleans are stored as the text of their integer form and read back through CBool.
Imports Microsoft.Win32

Namespace Foundation
Public Class Registry

#Region " Read "

    Public Shared Function GetValue( _
     ByVal location As Location, _
     ByVal subSection As String, _
     ByVal key As String) _
     As Object

        ' An empty string is the default, so a missing value reads back as empty rather than
        ' Nothing.
        Return GetValue(location, subSection, key, "")
    End Function

    Public Shared Function GetValue( _
     ByVal location As Location, _
     ByVal subSection As String, _
     ByVal key As String, _
     ByVal defaultValue As Object) _
     As Object

        Return GetValue( _
         location, _
         GetDefaultApplicationPath(), _
         subSection, _
         key, _
         defaultValue)
    End Function

    Public Shared Function GetBooleanValue( _
     ByVal location As Location, _
     ByVal subSection As String, _
     ByVal key As String, _
     Optional ByVal defaultValue As Boolean = False) _
     As Boolean

        ' Values written by SetBooleanValue come back as "-1" or "0", which CBool turns into True
        ' and False.
        Return CBool(GetValue(location, subSection, key, defaultValue))
    End Function

    Public Shared Function GetValue( _
     ByVal location As Location, _
     ByVal section As String, _
     ByVal subSection As String, _
     ByVal key As String, _
     ByVal defaultValue As Object) _
     As Object

        Dim value As Object = _
         Microsoft.Win32.Registry.GetValue( _
          GetLocationPath(location) & "\" & _
          section & "\" & _
          subSection, _
          key, _
          defaultValue)

        ' Microsoft.Win32.Registry.GetValue returns Nothing when the key itself does not exist,
        ' and returns the default only when the key exists but lacks the value name. This check
        ' makes both cases give the default.
        If value Is Nothing Then
            Return defaultValue
        Else
            Return value
        End If

    End Function

#End Region

#Region " Write "

    Public Shared Sub SetValue( _
     ByVal location As Location, _
     ByVal subSection As String, _
     ByVal key As String, _
     ByVal value As Object)

        SetValue( _
         location, _
         GetDefaultApplicationPath(), _
         subSection, _
         key, _
         value)
    End Sub

    Public Shared Sub SetBooleanValue( _
     ByVal location As Location, _
     ByVal subSection As String, _
     ByVal key As String, _
     ByVal value As Boolean)

        ' CInt(True) is -1 in Visual Basic, so True is stored as "-1" and False as "0".
        SetValue( _
         location, _
         subSection, _
         key, _
         CStr(CInt(value)))
    End Sub

    Public Shared Sub SetValue( _
     ByVal location As Location, _
     ByVal section As String, _
     ByVal subSection As String, _
     ByVal key As String, _
     ByVal value As Object)

        ' Microsoft.Win32.Registry.SetValue creates any missing keys along the path before writing
        ' the value.
        Microsoft.Win32.Registry.SetValue( _
         GetLocationPath(location) & "\" & _
         section & "\" & _
         subSection, _
         key, _
         value)
    End Sub

#End Region

#Region " Locations "

    Public Enum Location As Integer
        CurrentUser = 1
        LocalMachine = 2
    End Enum

    Private Shared Function GetLocationPath(ByVal locationValue As Location) As String
        Select Case locationValue
            Case Location.CurrentUser
                Return "HKEY_CURRENT_USER"
            Case Location.LocalMachine
                Return "HKEY_LOCAL_MACHINE"
            Case Else
                ' Any other value gives an empty root name, which the Microsoft.Win32.Registry
                ' calls reject with an ArgumentException.
                Return ""
        End Select
    End Function

    Private Shared Function GetDefaultApplicationPath() As String
        Dim appVersion As String = Application.AppObject.Version
        ' Only the major part of the version is kept, so version 4.2.7 gives a path ending in \4.0
        ' and every minor release shares one set of settings.
        Return "Software\Tordezo\Tordezo Enterprise\" & Application.AppObject.Key & "\" & appVersion.Split(".".ToCharArray)(0) & ".0"
    End Function

#End Region

End Class
End Namespace
