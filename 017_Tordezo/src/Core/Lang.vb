Imports System.Resources


Namespace Core
	Friend Module Lang

		#Region " Project Info "

		''' <summary>
		''' Passed to Resources.GetText as the project key, so every text ID below is looked up
		''' under this name.
		''' </summary>
		Public Const Project As String = "Common"

		#End Region


        #Region " Text IDs "

        ''' <summary>
        ''' These IDs are keys within the "Common" project. Changing a value selects a different
        ''' text.
        ''' </summary>
        Public Const GroupByBoxInfoText As Integer = 256
        Public Const CantEstablishConnectionToDatabase As Integer = 546
        Public Const YouDoNotHaveRequiredLicense As Integer = 659

        #End Region


		#Region " GetText "

		''' ----------------------------------------------------------------------------
		''' <summary>
		'''   Gets the text for the specified identifier.
		'''   If NLS for the current thread's language is supported, the text
		'''   returned will be the language-specific, localized text for the 
		'''   NLS language; if NLS for the current thread's language is not 
		'''   supported, then the text returned will be the default, English text 
		'''   for the identifier.
		'''   
		'''   This method is essentially a wrapper call to the Resources 
		'''   GetText() method for this project.
		''' </summary>
		''' <param name="id">
		'''   The unique ID of a string.
		''' </param>
		''' <returns>
		'''   A System.String with the text.
		''' </returns>
		''' ----------------------------------------------------------------------------
		Public Function GetText(ByVal id As Integer) As String
            ' The text comes from the resources singleton, fetched again on every call.
            Return Resources.GetInstance().GetText(id, Lang.Project)
		End Function

		#End Region

	End Module
End Namespace
