' Provides shared helpers: one maps the user's default locale to a country enum value, the other
' replaces text in a string passed by reference. Matching ignores case, and an enum chooses
' whether every occurrence, only an exact whole-string match, or only a matching prefix triggers
' the replacement.
Option Strict On
Option Explicit On 

Imports RalleRix
Imports System.Globalization

<System.Runtime.InteropServices.ComVisible(False)> Public Class Utils

    Public Enum ReplaceSearchMode
        rsmDefault = 0
        rsmFullStringOnly = 1
        rsmStartWith = 2
    End Enum

#Region "Shared methods"

    ''' <summary>
    ''' Reads the user default LCID from a new locale object, maps it through an external helper and
    ''' casts the result to the country enum.
    ''' </summary>
    Public Shared Function GetCurrentUserDefaultCountry() As RalleRix.DynaCountries
        Dim objLocaleInfo As LormeVio.CLocaleInfo = New LormeVio.CLocaleInfoClass
        Return CType(Tordezo.Common.Utils.GetDynaCountryFromLCID(objLocaleInfo.UserDefaultLCID), RalleRix.DynaCountries)
    End Function

    Public Shared Sub ReplaceString(ByRef BaseString As String, ByVal SearchString As String, ByVal ReplaceString As String,
                                    Optional ByVal SearchMode As ReplaceSearchMode = ReplaceSearchMode.rsmDefault)
        Dim intStartIndex As Integer, intIndex As Integer
        Dim StrBuffer As String
        Select Case SearchMode
            Case ReplaceSearchMode.rsmDefault
                ' When both strings are empty the result is ReplaceString; an empty search on
                ' non-empty text leaves the text unchanged.
                If SearchString = String.Empty And BaseString = String.Empty Then
                    BaseString = ReplaceString
                Else
                    Dim sourcestringupper As String = BaseString.ToUpper()
                    Dim searchstringupper As String = SearchString.ToUpper()
                    StrBuffer = String.Empty
                    intStartIndex = 0
                    intIndex = sourcestringupper.IndexOf(searchstringupper, intStartIndex)
                    ' Indexes come from the uppercased copy but cut the original; for example
                    ' "aXbx", "x", "-" gives "a-b-".
                    Do While intIndex >= 0 AndAlso SearchString.Length > 0
                        StrBuffer &= BaseString.Substring(intStartIndex, intIndex - intStartIndex) & ReplaceString
                        intStartIndex = intIndex + SearchString.Length
                        intIndex = sourcestringupper.IndexOf(searchstringupper, intStartIndex)
                    Loop
                    If intStartIndex < BaseString.Length Then StrBuffer &= BaseString.Substring(intStartIndex)
                    BaseString = StrBuffer
                End If
            Case ReplaceSearchMode.rsmFullStringOnly
                If String.Compare(BaseString, SearchString, True) = 0 Then BaseString = ReplaceString
            Case ReplaceSearchMode.rsmStartWith
                ' A matching prefix replaces the whole string, not just the prefix.
                If BaseString.StartsWith(SearchString, True, CultureInfo.InvariantCulture) Then
                    BaseString = ReplaceString
                End If
        End Select
    End Sub

#End Region

End Class
