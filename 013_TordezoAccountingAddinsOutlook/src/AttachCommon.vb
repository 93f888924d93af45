' Builds the Outlook command-bar controls for attaching mail to accounting records, and does the
' attaching. SetAttachButtonsState shows either one button or a popup. The popup is filled on
' demand by InitAttachPopup from the shared m_clsDataObjOutlooks list, and DetachAttachPopup
' empties it again. A click on a popup button goes through HandleAttachButtonClick: SelectRecord
' lets the user pick a record, SaveSelectionToFile adds each selected mail to that record's
' attachments as a .msg file, and the section is then passed to the matching entry's Click.
' SetAttachList writes the AttachList.xml that GetAttachList reads back, then clears the shared
' list and refreshes the attachment toolbars so the popups are rebuilt. Errors are reported in
' message boxes, not thrown to callers.
Imports Office = Microsoft.Office.Core
Imports Redemption

Friend NotInheritable Class AttachCommon
	''' <summary>
	''' Shared cache of the entries shown in the popup. InitAttachPopup creates it when it is
	''' Nothing, RefreshAttachmentToolBars sets it back to Nothing, and HandleAttachButtonClick
	''' looks entries up in it by name.
	''' </summary>
	Friend Shared m_clsDataObjOutlooks As ValraTro.CDataObjOutlooks

	''' <summary>
	''' Private so the class cannot be instantiated; every member is Shared.
	''' </summary>
	Private Sub New()
	End Sub

#Region " Set Attach Buttons State "

	''' <summary>
	''' The fifth Add argument (Temporary = True) keeps Office from persisting the control between
	''' sessions. On any error the message is shown and Nothing is returned, so callers must test
	''' for Nothing, as SetAttachButtonsState does.
	''' </summary>
	Friend Shared Function CreateAttachPopup(ByVal controls As Office.CommandBarControls) As Office.CommandBarPopup

		Try

			CreateAttachPopup = CType(controls.Add(Office.MsoControlType.msoControlPopup, , , , True), Office.CommandBarPopup)

			With CreateAttachPopup
				.Caption = CType(Tordezo.Accounting.Foundation.Application.AppObject, ValraTro._CPhoenixApp).GetText(7264)
				.BeginGroup = True
			End With

		Catch ex As Exception

			MsgBox(ex.ToString, MsgBoxStyle.Critical, AddInCommon.GetMessageTitle)
			Return Nothing

		End Try

	End Function

	Friend Shared Function CreateAttachButton(ByVal controls As Office.CommandBarControls) As Office.CommandBarButton

		Try

			CreateAttachButton = CType(controls.Add(Office.MsoControlType.msoControlButton, , , , True), Office.CommandBarButton)

			With CreateAttachButton
				.Style = Office.MsoButtonStyle.msoButtonCaption
				.Caption = CType(Tordezo.Accounting.Foundation.Application.AppObject, ValraTro._CPhoenixApp).GetText(6930)
				.BeginGroup = True
				' A fresh GUID gives each instance its own Tag; in Office, controls that share a
				' Tag also share Click events.
				.Tag = System.Guid.NewGuid().ToString
			End With

		Catch ex As Exception

			MsgBox(ex.ToString, MsgBoxStyle.Critical, AddInCommon.GetMessageTitle)
			Return Nothing

		End Try

	End Function

	''' <summary>
	''' Keeps exactly one of the two controls visible. The popup's buttons exist only while it is
	''' shown: they are built on show and deleted on hide.
	''' </summary>
	Friend Shared Sub SetAttachButtonsState(ByVal connectionManager As ConnectionManager, _
													ByVal explorerFolder As Microsoft.Office.Interop.Outlook.MAPIFolder, _
													ByVal showPopup As Boolean, _
													ByVal attachButton As Office.CommandBarButton, _
													ByVal attachPopup As Office.CommandBarPopup, _
													ByRef attachButtons As ArrayList, _
													ByVal clickEventHandler As Office._CommandBarButtonEvents_ClickEventHandler)

		Try

			If showPopup Then

				If Not attachButton Is Nothing Then attachButton.Visible = False
				If Not attachPopup Is Nothing Then
					attachPopup.Visible = True
					' The returned list holds only the buttons created by this call. A popup that
					' still has its controls yields an empty list, and a failed build yields
					' Nothing.
					attachButtons = InitAttachPopup(attachButton, attachPopup, clickEventHandler)
				End If

			Else

				If Not attachPopup Is Nothing Then
					attachPopup.Visible = False
					' Deleting the buttons on hide means the next show rebuilds them from the
					' current entries.
					DetachAttachPopup(attachPopup)
				End If
				If Not attachButton Is Nothing Then attachButton.Visible = True

			End If

		Catch ex As Exception
			MsgBox(ex.ToString, MsgBoxStyle.Critical, AddInCommon.GetMessageTitle)
		End Try

	End Sub

	''' <summary>
	''' Unwires and releases the single button and the popup's buttons that SetAttachButtonsState
	''' filled, when the toolbar is deleted.
	''' </summary>
	Friend Shared Sub DeleteAttachButtons(ByRef attachButton As Office.CommandBarButton, _
												ByRef attachPopup As Office.CommandBarPopup, _
												ByVal attachButtons As ArrayList, _
												ByVal attachButtonClick As Office._CommandBarButtonEvents_ClickEventHandler, _
												ByVal clickEventHandler As Office._CommandBarButtonEvents_ClickEventHandler)

		' Handlers are removed before the objects are released, so no click can reach a released
		' button.
		If attachButton IsNot Nothing Then RemoveHandler attachButton.Click, attachButtonClick
		If attachButtons IsNot Nothing Then
			For Each button As Office.CommandBarButton In attachButtons
				RemoveHandler button.Click, clickEventHandler
				AddInCommon.DisposeObject(button)
			Next
			attachButtons.Clear()
		End If
		AddInCommon.DisposeObject(attachButton)
		AddInCommon.DisposeObject(attachPopup)
		' These are set to Nothing through ByRef, so the caller's fields no longer point at
		' released objects.
		attachButton = Nothing
		attachPopup = Nothing

	End Sub

	Private Shared Sub DetachAttachPopup(ByVal attachPopup As Office.CommandBarPopup)

		Try

			If Not attachPopup Is Nothing Then

				Dim attachButton As Office.CommandBarButton

				' Deleting the buttons leaves the popup empty, so InitAttachPopup rebuilds it when
				' it is shown again. They go from the last, as a delete moves the next into its place.
				For i As Integer = attachPopup.Controls.Count To 1 Step -1
					' The cast relies on the popup holding only buttons, which InitAttachPopup is
					' the only code here to add.
					attachButton = CType(attachPopup.Controls(i), Office.CommandBarButton)
					attachButton.Delete()
				Next

			End If

		Catch ex As Exception
			MsgBox(ex.ToString, MsgBoxStyle.Critical, AddInCommon.GetMessageTitle)
		End Try

	End Sub

	''' <summary>
	''' Builds the buttons only when the popup is empty. One button is made per non-hidden entry,
	''' captioned with its Name and tagged "&lt;guid&gt;#&lt;SectionName&gt;". For entries A, B
	''' (Hidden) and C, two buttons result, tagged "&lt;guid1&gt;#A" and "&lt;guid2&gt;#C".
	''' </summary>
	Private Shared Function InitAttachPopup(ByRef attachButton As Office.CommandBarButton _
														, ByRef attachPopup As Office.CommandBarPopup _
														, ByVal clickEventHandler As Office._CommandBarButtonEvents_ClickEventHandler) As ArrayList

		Dim attachButtons As New ArrayList

		Try

			If attachPopup.Controls.Count = 0 Then

				Dim clsDataObjOutlook As ValraTro.CDataObjOutlook
				Dim attachCustomButton As Office.CommandBarButton

				' Created lazily here, so the first show after a refresh reloads the entries.
				If m_clsDataObjOutlooks Is Nothing Then m_clsDataObjOutlooks = New ValraTro.CDataObjOutlooks

				For Each clsDataObjOutlook In m_clsDataObjOutlooks

					If Not clsDataObjOutlook.Hidden Then

						attachCustomButton = CType(attachPopup.Controls.Add(Office.MsoControlType.msoControlButton, , , , True), Office.CommandBarButton)

						With attachCustomButton
							' The part after '#' carries the section name, which
							' HandleAttachButtonClick reads back through
							' ParameterValueFromButtonTag. The GUID keeps each tag distinct.
							.Tag = System.Guid.NewGuid().ToString + "#" + clsDataObjOutlook.SectionName
							.Style = Office.MsoButtonStyle.msoButtonCaption
							.Caption = clsDataObjOutlook.Name
							.Visible = True
						End With

						attachButtons.Add(attachCustomButton)

						' The cast reaches the Click event interface. DeleteAttachButtons later
						' removes this same handler.
						AddHandler CType(attachCustomButton, Office._CommandBarButtonEvents_Event).Click, clickEventHandler

					End If

				Next

				attachCustomButton = Nothing

			End If

			InitAttachPopup = attachButtons

		Catch ex As Exception

			MsgBox(ex.ToString, MsgBoxStyle.Critical, AddInCommon.GetMessageTitle)
			' SetAttachButtonsState stores this Nothing into its ByRef list, which
			' DeleteAttachButtons tests before iterating.
			Return Nothing

		End Try

	End Function

#End Region

	''' <summary>
	''' Proceeds only when the current folder has items, something is selected and the first
	''' selected item is a mail. Non-mail items later in the selection are skipped inside
	''' SaveSelectionToFile.
	''' </summary>
	Public Shared Sub HandleAttachButtonClick(ByVal explorer As Microsoft.Office.Interop.Outlook._Explorer, ByVal ctrl As Office.CommandBarButton)

		Try

			If explorer.CurrentFolder.Items.Count > 0 Then
				If explorer.Selection.Count > 0 Then
					If TypeOf explorer.Selection.Item(1) Is Microsoft.Office.Interop.Outlook.MailItem Then

						Dim clsScriptHelper As New BelraRen.CScriptHelperClass
						' SaveSelectionToFile fills this collection with the file name of each
						' attachment it adds.
						Dim itemsAdded As VBA.Collection = clsScriptHelper.CreateCollection
						clsScriptHelper = Nothing

						' The value read from the tag is used as the section name. If the user
						' cancels the record pick, SelectRecord returns Nothing,
						' SaveSelectionToFile does nothing and returns Nothing, and the steps
						' below are skipped.
						Dim clsSection As EvmeVio.ISection = SaveSelectionToFile(SelectRecord(AddInCommon.ParameterValueFromButtonTag(ctrl.Tag, False)), explorer.Selection, itemsAdded)

						If Not clsSection Is Nothing Then

							Dim attachName As String = AddInCommon.ParameterValueFromButtonTag(ctrl.Tag, False)

							If m_clsDataObjOutlooks.Exists(attachName) Then

								' The added file names are exposed as a dataset property only for
								' the duration of the entry's Click, then removed so they do not
								' stay on the dataset.
								clsSection.DataSet.Properties.SetProperty("OutlookItemsAdded", itemsAdded)

								CType(m_clsDataObjOutlooks.Item(attachName), ValraTro._CDataObjOutlook).Click(clsSection)

								With clsSection.DataSet.Properties
									If .Exists("OutlookItemsAdded") Then
										.Remove("OutlookItemsAdded")
									End If
								End With

							End If

							clsSection = Nothing

						End If

					Else

						MsgBox(CType(Tordezo.Accounting.Foundation.Application.AppObject, ValraTro._CPhoenixApp).GetText(7526), MsgBoxStyle.Exclamation, AddInCommon.GetMessageTitle)

					End If

				Else
					MsgBox(CType(Tordezo.Accounting.Foundation.Application.AppObject, ValraTro._CPhoenixApp).GetText(7297), MsgBoxStyle.Exclamation, AddInCommon.GetMessageTitle)
				End If
			Else
				MsgBox(CType(Tordezo.Accounting.Foundation.Application.AppObject, ValraTro._CPhoenixApp).GetText(7297), MsgBoxStyle.Exclamation, AddInCommon.GetMessageTitle)
			End If

		Catch ex As Exception
			MsgBox(ex.ToString, MsgBoxStyle.Critical, AddInCommon.GetMessageTitle)
		End Try

	End Sub

#Region " Handle Attachment Main Button "

	''' <summary>
	''' The popup is dropped open with Execute only when Connect succeeds and doExecute is True.
	''' </summary>
	Public Shared Sub HandleMainAttachButtonClick(ByVal connectionManager As ConnectionManager, ByVal attachPopup As Office.CommandBarPopup, ByVal ctrl As Office.CommandBarButton, ByVal doExecute As Boolean)

		Try

			If connectionManager.Connect(False, True) Then
				If doExecute Then attachPopup.Execute()
			End If

		Catch ex As Exception
			MsgBox(ex.ToString, MsgBoxStyle.Critical, AddInCommon.GetMessageTitle)
		End Try

	End Sub

#End Region

#Region " Tordezo Button "

	''' <summary>
	''' Adds a temporary button with its own GUID tag. The reference is replaced by what
	''' SetIconOnButton returns, so the caller gets that object.
	''' </summary>
	Public Shared Function InitTordezoButton(ByVal addInCommandBar As Office.CommandBar) As Office.CommandBarButton

		Try

			InitTordezoButton = CType(addInCommandBar.Controls.Add(Office.MsoControlType.msoControlButton, , , , True), Office.CommandBarButton)

			With InitTordezoButton
				.Caption = CType(Tordezo.Accounting.Foundation.Application.AppObject, ValraTro._CPhoenixApp).GetText(6929)
				.Visible = True
				.Tag = System.Guid.NewGuid().ToString
			End With

			InitTordezoButton = AddInCommon.SetIconOnButton(InitTordezoButton)

		Catch ex As Exception

			MsgBox(ex.ToString, MsgBoxStyle.Critical, AddInCommon.GetMessageTitle)
			Return Nothing

		End Try

	End Function

#End Region

#Region " Insert Attachment In Phoenix Accountin "

	''' <summary>
	''' The passed dataset only identifies the record. A fresh dataset for the same record is
	''' opened, and the passed one is closed. The record's attachment list is loaded, each selected
	''' mail is saved to the temp folder as .msg and added to the list, and the list XML is written
	''' back and the record saved. The section is returned only when the save succeeded; otherwise
	''' the result is Nothing.
	''' </summary>
	Friend Shared Function SaveSelectionToFile(ByVal dataSet As EvmeVio.IDataSet, _
															ByVal selection As Microsoft.Office.Interop.Outlook.Selection, _
															ByRef itemsAdded As VBA.Collection) As EvmeVio.ISection

		Dim clsDataValidationError As EvmeVio.IDataValidationError = Nothing
		Dim counter As Integer
		Dim datasetAttachment As EvmeVio.IDataSet

		' Each mail is assigned to this one wrapper in turn, and its SaveAs writes the .msg file.
		Dim safeSelectedItem As New Redemption.SafeMailItemClass()

		Dim attachSection As EvmeVio.ISection = Nothing

		Try

			If Not dataSet Is Nothing Then

				If IsAttachPathValid() Then

					Dim attachmentHandler As New RalleRix.CAttachHandlerClass

					Dim saveResult As Boolean
					Dim positionField As String

					datasetAttachment = GetNewDatasetFromSectionSelection(dataSet.Section)
					' From here on only datasetAttachment is used.
					dataSet.CloseObject()

					If Not datasetAttachment Is Nothing Then

						' The handler starts from the list already stored in the record's
						' Attachments member, so new files are added to the existing ones.
						attachmentHandler.InitializeAttachmentList(CStr(CType(datasetAttachment.Section.Members.Item("Attachments"), EvmeVio.IMember).Value.CurrentValue))

						For counter = 1 To selection.Count

							If TypeOf selection.Item(counter) Is Microsoft.Office.Interop.Outlook.MailItem Then

								Dim outlookItem As Microsoft.Office.Interop.Outlook.MailItem = CType(selection.Item(counter), Microsoft.Office.Interop.Outlook.MailItem)

								safeSelectedItem.Item = outlookItem

								' The name comes from a localized format with the sender and the
								' received time. The time format is day-month-year, then hours, a
								' literal 'h' and minutes, so 14:07 gives "14h07".
								Dim attachName As String = String.Format(CType(Tordezo.Accounting.Foundation.Application.AppObject, ValraTro._CPhoenixApp).GetText(7172), AddInCommon.GetSafeSenderName(outlookItem), String.Format("{0:dd-MM-yyyy HH\hmm}", (outlookItem.ReceivedTime())))
								' Only the built name is cleaned, so the backslashes in the temp
								' path are kept.
								Dim attachFullName As String = System.IO.Path.GetTempPath() + RemoveUnwantedCaracters(attachName) + ".msg"

								safeSelectedItem.SaveAs(attachFullName, Microsoft.Office.Interop.Outlook.OlSaveAsType.olMSG)

								If attachmentHandler.CreateAttachment(RalleRix.AttachmentSourceEnum.aseFile, attachFullName, False, True) Then

									' The attachment is keyed by its file name without the folder
									' and described by the mail's subject.
									attachmentHandler.AttachmentDescription(System.IO.Path.GetFileName(attachFullName)) = outlookItem.Subject

									' The temp copy is deleted once CreateAttachment reports
									' success.
									System.IO.File.Delete(attachFullName)

									' The last item in Attachments is taken to be the one just
									' created, and its Filename is recorded.
									itemsAdded.Add(CType(attachmentHandler.Attachments.Item(CType(attachmentHandler.Attachments.Count(), Object)), RalleRix.CAttach).Filename)

								End If

								' Releases the COM reference for this mail before the next
								' iteration.
								AddInCommon.DisposeObject(outlookItem)

							End If

						Next

						' Commits the new attachments before their list XML is written into the
						' record below.
						attachmentHandler.CommitAllAttachments()

						Try

							If Not datasetAttachment.EOF Then

								' For these two sections a member's Required flag is cleared so
								' that member cannot block the save. Names are compared
								' case-insensitively.
								If String.Compare(datasetAttachment.Section.Name, "ChqHdr", True) = 0 Then
									datasetAttachment.Section.Members.Item("ExCurrencyId").Required = False
								ElseIf String.Compare(datasetAttachment.Section.Name, "PayCode", True) = 0 Then
									datasetAttachment.Section.Members.Item("AccumFactor").Required = False
								End If

								datasetAttachment.Section.Members.Item("Attachments").Value.CurrentValue = attachmentHandler.AttachmentListXML

								' Detail sections are saved with the position read from their
								' relation field; if no field name is found, saveResult stays
								' False. Other sections pass clsDataValidationError, whose message
								' is shown on failure.
								If TypeOf dataSet.Section Is RalleRix.CDetail Then

									positionField = Tordezo.Foundation.Instances.Application.BusinessObjectsUtils.GetDetailRelationFieldName(datasetAttachment.Section)

									If positionField <> "" Then
										saveResult = datasetAttachment.Save(CInt(datasetAttachment.Section.Members.Item(positionField).Value.CurrentValue))
									End If

								Else

									saveResult = datasetAttachment.Save(, clsDataValidationError)

								End If

							End If

							If saveResult Then
								attachSection = datasetAttachment.Section
								MsgBox(CType(Tordezo.Accounting.Foundation.Application.AppObject, ValraTro._CPhoenixApp).GetText(6938), MsgBoxStyle.Information, AddInCommon.GetMessageTitle)
							Else
								MsgBox(Tordezo.Foundation.Instances.Application.Languages.GetTextCustom(6937, "Tordezo", RalleRix.DataLocationEnum.dlFramework, Tordezo.Foundation.Instances.Application.Languages.DisplayCulture, New Object() {clsDataValidationError.GetMessage}), MsgBoxStyle.Exclamation, AddInCommon.GetMessageTitle)
							End If

						Catch
							' The generic failure message is shown, then the exception is rethrown
							' to the outer Catch. That Catch shows its text too, and the function
							' returns Nothing.
							MsgBox(CType(Tordezo.Accounting.Foundation.Application.AppObject, ValraTro._CPhoenixApp).GetText(6937), MsgBoxStyle.Exclamation, AddInCommon.GetMessageTitle)
							Throw
						End Try

					End If

					attachmentHandler = Nothing
				Else

					MsgBox(CType(Tordezo.Accounting.Foundation.Application.AppObject, ValraTro._CPhoenixApp).GetText(7449), MsgBoxStyle.Exclamation, AddInCommon.GetMessageTitle)

				End If

			End If

		Catch ex As Exception
			MsgBox(ex.ToString, MsgBoxStyle.Critical, AddInCommon.GetMessageTitle)
		End Try

		Return attachSection

	End Function

	''' <summary>
	''' Opens a new dataset for the same record. The data object is found through the section name,
	''' and the dataset of its same-named section is opened with the filter "&lt;idName&gt; = ?"
	''' bound to the id; for example, "CustId = ?" with 42. Returns Nothing when there is no data
	''' object, the open fails or an error occurs.
	''' </summary>
	Friend Shared Function GetNewDatasetFromSectionSelection(ByVal section As EvmeVio.ISection) As EvmeVio.IDataSet

		Dim datasetAttachment As EvmeVio.IDataSet = Nothing

		Try

			Dim dataObjectID As String
			Dim idName As String
			Dim idValue As Integer

			dataObjectID = Tordezo.Foundation.Instances.Application.BusinessObjectsUtils.GetDataObjectIDFromSectionName(section.Name)

			Dim clsDataObject As RalleRix.CDataObject = Tordezo.Foundation.Instances.Application.BusinessObjectsUtils.GetDataObject(dataObjectID)

			If Not clsDataObject Is Nothing Then

				datasetAttachment = clsDataObject.Sections(section.Name).DataSet

				idName = Tordezo.Foundation.Instances.Application.BusinessObjectsUtils.GetSectionIDName(section)

				idValue = Tordezo.Foundation.Instances.Application.BusinessObjectsUtils.GetSectionIDValue(section)

				If datasetAttachment.OpenObject(, idName + " = ?", , , , idValue) Then
					GetNewDatasetFromSectionSelection = datasetAttachment
				End If

			End If

		Catch ex As Exception
			MsgBox(ex.ToString, MsgBoxStyle.Critical, AddInCommon.GetMessageTitle)
		End Try

	End Function

	''' <summary>
	''' Returns the section, as a dataset, only when its Attachments member is editable, criteria
	''' were obtained and the user confirmed a record in the quick list. Otherwise it returns
	''' Nothing.
	''' </summary>
	Friend Shared Function SelectRecord(ByVal sectionName As String) As EvmeVio.IDataSet

		Dim clsSearchUtils As New DynaSearchLib.CSearchUtilsClass

		Dim criteria As String = ""

		Dim dataObjectId As String
		Dim dataSet As EvmeVio.IDataSet = Nothing

		Try

			dataObjectId = Tordezo.Foundation.Instances.Application.BusinessObjectsUtils.GetDataObjectIDFromSectionName(sectionName)

			If dataObjectId <> "" Then

				Dim clsDataObject As RalleRix.CDataObject = Tordezo.Foundation.Instances.Application.BusinessObjectsUtils.GetDataObject(dataObjectId)

				If Not clsDataObject Is Nothing Then

					Dim clsSection As EvmeVio.ISection = clsDataObject.Sections(sectionName)

					If Not clsSection Is Nothing Then

						If clsSection.Members.Item("Attachments").AllowEdit Then

							If AddInCommon.GetCriterias(dataObjectId, clsSection, criteria) Then
								If clsSearchUtils.ShowQuickList(dataObjectId, clsSection, , , , , , , criteria, , , , , 0) Then
									dataSet = CType(clsSection, EvmeVio.IDataSet)
									' Exit Try skips the rest of the block and goes to the Return
									' with the dataset set.
									Exit Try
								End If
							End If

						Else

							MsgBox(CType(Tordezo.Accounting.Foundation.Application.AppObject, ValraTro._CPhoenixApp).GetText(8009), MsgBoxStyle.Exclamation, AddInCommon.GetMessageTitle)

						End If

					End If

				End If

			End If

		Catch ex As Exception
			MsgBox(ex.ToString, MsgBoxStyle.Critical, AddInCommon.GetMessageTitle)
		End Try

		Return dataSet

	End Function

	''' <summary>
	''' Maps section name to description for every section whose Attachments lookup is not Nothing,
	''' except the three excluded names. Data objects are sorted first, so entries are added in
	''' sorted order. A repeated section name makes Scripting.Dictionary.Add raise an error, which
	''' propagates because there is no Try here.
	''' </summary>
	Friend Shared Function GetSectionsWithAttachments() As Scripting.Dictionary

		GetSectionsWithAttachments = New Scripting.Dictionary

		Dim clsDataObjects As RalleRix.CDataObjects = Tordezo.Foundation.Instances.Application.BusinessObjectsUtils.GetDataObjects(Nothing, Nothing)

		clsDataObjects.Sort()

		Dim clsDataObject As RalleRix.CDataObject
		Dim clsSection As EvmeVio.ISection

		For Each clsDataObject In clsDataObjects
			For Each clsSection In clsDataObject.Sections
				If Not clsSection.Members.Item("Attachments") Is Nothing Then
					If String.Compare(clsSection.Name, "OthRemitHdr", True) <> 0 And String.Compare(clsSection.Name, "PurcTmpl", True) <> 0 And String.Compare(clsSection.Name, "InvoiTmpl", True) <> 0 Then
						GetSectionsWithAttachments.Add(clsSection.Name, clsSection.Description)
					End If
				End If
			Next
		Next

		clsDataObjects = Nothing

	End Function

	''' <summary>
	''' When AttachList.xml is missing, the result is a new empty dictionary, not baseList. When it
	''' exists, baseList itself is returned with each listed name removed, so the caller's
	''' dictionary changes in place. Base {A, B, C} with B listed gives that same object holding {A,
	''' C}.
	''' </summary>
	Friend Shared Function GetAttachList(ByVal baseList As Scripting.Dictionary) As Scripting.Dictionary

		Dim sectionName As String
		GetAttachList = New Scripting.Dictionary

		Try

			Dim attachListFileName As String = Tordezo.Foundation.Instances.Application.AppObject.DataPath(True) + "Outlook\AttachList.xml"
			If System.IO.File.Exists(attachListFileName) Then

				Dim attachListDocument As New System.Xml.XmlDocument
				' With no resolver, external resources the file refers to are not fetched.
				attachListDocument.XmlResolver = Nothing
				attachListDocument.Load(attachListFileName)

				GetAttachList = baseList

				Dim attachListNode As System.Xml.XmlNode
				Dim attachListAttribute As System.Xml.XmlNode

				For Each attachListNode In attachListDocument.DocumentElement.ChildNodes

					attachListAttribute = attachListNode.Attributes.GetNamedItem("Name")

					' A child without a Name attribute makes this lookup Nothing, and reading
					' Value throws. The Catch then returns the dictionary as far as it was
					' reduced.
					sectionName = attachListAttribute.Value

					If GetAttachList.Exists(sectionName) Then GetAttachList.Remove(sectionName)

				Next

			End If

			Return GetAttachList

		Catch ex As Exception

			MsgBox(ex.ToString, MsgBoxStyle.Critical, AddInCommon.GetMessageTitle)
			Return GetAttachList

		End Try

	End Function

	Private Shared Function RemoveUnwantedCaracters(ByVal attachFileName As String) As String

		' Strips backslash, colon, asterisk, question mark, double quote, dollar, less-than,
		' greater-than and pipe. "Re: Invoice?" becomes "Re Invoice".
		Dim regexAttach As New System.Text.RegularExpressions.Regex("[\\\:\*\?\""\$\<\>\|]")

		RemoveUnwantedCaracters = regexAttach.Replace(attachFileName, "")

	End Function

	Private Shared Function IsAttachPathValid() As Boolean

		Dim clsUtils As New LormeVio.CUtilsClass
		' Valid only when the folder named by the database parameter DataPath exists; otherwise
		' SaveSelectionToFile shows a warning and adds nothing.
		IsAttachPathValid = clsUtils.FolderExists(Tordezo.Foundation.Instances.Application.Database.GetParam("DataPath"))

	End Function

	''' <summary>
	''' Saves the sections left unchecked in the Attachement form as AttachList.xml, one child
	''' per section holding its name in the Name attribute (where the form reads them back), and
	''' reloads the attachment toolbars.
	''' </summary>
	Friend Shared Sub SetAttachList(ByVal exclusions As ArrayList)

		Try

			Dim attachListFileName As String = Tordezo.Foundation.Instances.Application.AppObject.DataPath(True, False) + "Outlook\AttachList.xml"
			' CreateDirectory does nothing when the folder already exists, so this is safe to
			' repeat.
			System.IO.Directory.CreateDirectory(Tordezo.Foundation.Instances.Application.AppObject.DataPath(True, False) + "Outlook")

			Dim attachListDocument As New System.Xml.XmlDocument
			' The file is rebuilt from scratch each time, so it holds only the exclusions passed
			' in this call.
			attachListDocument.AppendChild(attachListDocument.CreateElement("AttachList"))

			Dim sectionName As Object
			For Each sectionName In exclusions
				Dim attachListNode As System.Xml.XmlElement = attachListDocument.CreateElement("Section")
				attachListNode.SetAttribute("Name", CStr(sectionName))
				attachListDocument.DocumentElement.AppendChild(attachListNode)
			Next

			attachListDocument.Save(attachListFileName)

			RefreshAttachmentToolBars()

		Catch ex As Exception
			MsgBox(ex.ToString, MsgBoxStyle.Critical, AddInCommon.GetMessageTitle)
		End Try

	End Sub

	''' <summary>
	''' The shared list is cleared first, so each refreshed toolbar's popup reloads the entries.
	''' Only attachment toolbars that are already initialized are refreshed.
	''' </summary>
	Private Shared Sub RefreshAttachmentToolBars()

		Try

			m_clsDataObjOutlooks = Nothing

			Dim toolBarHandler As Object
			Dim toolBarHandlerCollection As ArrayList = AddIn.Toolbars
			For Each toolBarHandler In toolBarHandlerCollection

				If TypeOf toolBarHandler Is AttachExplorerToolbar Or TypeOf toolBarHandler Is AttachInspectorToolbarHandler Then
					With CType(toolBarHandler, ToolbarHandler)
						If .ToolbarInitialized Then .RefreshToolbar()
					End With
				End If

			Next

		Catch ex As Exception
			MsgBox(ex.ToString, MsgBoxStyle.Critical, AddInCommon.GetMessageTitle)
		End Try

	End Sub

#End Region

End Class
