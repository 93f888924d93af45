''' <summary>
''' Looks up a text by ID in the ScriptEditor section of the given resources, then replaces each {n}
''' placeholder with the n-th extra argument.
''' </summary>
Public Class Languages

    Function GetText(ByVal ID As Integer, ByVal Resources As LormeVio.IResources, ByVal ParamArray Variables() As String) As String
        Dim Text As String
        Dim I As Integer

        Text = Resources.GetString(ID, "ScriptEditor", Nothing)

        For I = LBound(Variables) To UBound(Variables)
            Text = Replace(Text, "{" & CStr(I) & "}", Variables(I))
        Next

        GetText = Text
    End Function
    
End Class
