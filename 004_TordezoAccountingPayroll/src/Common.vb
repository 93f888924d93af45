' Holds shared constants for the payroll module: a default web-service endpoint, text identifiers
' that the login form passes to GetText, and a helper for error message boxes.
Imports Tordezo.Foundation
Imports Tordezo.Foundation.Instances

Public NotInheritable Class Common

    Public Const DefaultWebServiceEndPoint As String = "https://www.services.mrq.gouv.qc.ca/Ws7aExterne/LGSIEE.WSAnnuaire/Annuaire.asmx"

    Friend Enum Lang
        UsernameCaption = 3625
        PasswordCaption = 3626
        EmptyUserName = 338
        EmptyPassword = 339
        LoginTitle = 8995
    End Enum

    '------------------------------------------------------------------------------
    Friend Shared Sub DisplayErrorMessage(ByVal message As String, Optional ByVal Style As MsgBoxStyle = MsgBoxStyle.Critical)
        ' Messages appear under the application title, with Critical style unless the caller gives
        ' another.
        MsgBox(message, Style, Tordezo.Foundation.Application.Title)
    End Sub
End Class
