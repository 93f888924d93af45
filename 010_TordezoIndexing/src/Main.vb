' Command-line entry point that expects an action switch, an application path and a database
' connection string. It starts the framework, loads the configuration and licenses, and opens the
' database. It then registers, unregisters or updates the index, and closes the connection. An
' index update goes through each configured data object and opens only the records stamped since
' this machine's last recorded run. It passes them to the indexing engine and stores the new run
' time once every object has been processed.
Imports Tordezo.Foundation.Instances


Module Main

    <STAThread()>
    Public Sub Main()
        Dim args() As String = Environment.GetCommandLineArgs
        ' GetCommandLineArgs puts the executable path at index 0, so four entries means exactly
        ' three user arguments. Any other count only shows the help text.
        If args.Length <> 4 Then
            ShowCommandLineHelp()
        Else
            If InitializeFramework(args(2), args(3)) Then
                Select Case args(1)
                    Case "/register"
                        IndexingEngine.Register()
                    Case "/unregister"
                        IndexingEngine.Unregister()
                    Case "/index"
                        UpdateIndex()
                    Case Else
                        ShowCommandLineHelp()
                End Select
                ' The connection is closed after every switch, including an unknown one that only
                ' shows help. It is not closed when OpenDatabase returned False.
                Application.Database.Connection.Close()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Steps run in a fixed order: framework, configuration from applicationPath, licenses, then
    ''' database. Each earlier step throws on failure, so only the database step can make this
    ''' return False.
    ''' </summary>
    Private Function InitializeFramework(ByVal applicationPath As String, ByVal connectionString As String) As Boolean
        If Application.InitFramework() = False Then
            Throw New IndexingException("Failed to initialize Enterprise framework.")

        End If

        If Application.LoadConfig(applicationPath) = False Then
            Throw New IndexingException("Could not load the configuration file. The file is missing or corrupted.")
        End If

        If Application.LicensingHelper.LoadLicenses(False, False) = False Then
            Throw New IndexingException("Failed to load licenses. Make sure that the product is activated.")
        End If

        Return Application.Database.DatabaseObject.OpenDatabase(connectionString:=connectionString)
    End Function

    Private Sub ShowCommandLineHelp()
        MessageBox.Show("Tordezo.Indexing.exe {/register|/unregister|/index} [path to application] [database connection string]", "Tordezo Indexing Command Line Options", MessageBoxButtons.OK, MessageBoxIcon.None)
    End Sub
    ''' <summary>
    ''' Reads an indexing configuration from the given file and writes it back through Save.
    ''' </summary>
    Private Sub LoadConfig(ByVal configFilePath As String)
        Dim conf As Configuration.IndexingConfiguration = Configuration.IndexingConfiguration.LoadFromFile(configFilePath)
        conf.Save()
    End Sub

    Private Sub UpdateIndex()
        Dim globals As New EvmeVio.CGlobal
        Try

            ' Captured before any indexing starts, so records stamped during the run still
            ' match SolmelioStamp>=? on the next run.
            Dim now As Date = Date.Now.ToUniversalTime
            ' The parameter name includes the computer name, so each machine running the indexer
            ' keeps its own last-run time.
            Dim lastUpdateParamName As String = "IndexingLastUpdate." & My.Computer.Name
            Dim conf As Configuration.IndexingConfiguration = Configuration.IndexingConfiguration.Load()
            Dim skippedObject As Boolean = False

            For Each dobj As Configuration.DataObject In conf.DataObjects

                Dim criterias As String
                Dim dObject As RalleRix.CDataObject = Application.BusinessObjectsUtils.GetDataObject(dobj.DataObjectKey)

                ' A data object the user cannot view is skipped. The flag also stops the run time
                ' from being saved, so a later run covers that period again.
                If Application.Security.CheckAccess(dObject.Sections.Header.Permissions, globals.PERMISSION_VIEW) = False Then
                    skippedObject = True
                    Continue For
                End If

                ' look for already indexed objects
                Dim strTitle As String = dobj.TitleMember
                Dim dateLastIndex As Date
                Dim oaDateLastIndex As Double

                ' The stored text is parsed with the invariant culture, the same culture used to
                ' write it. A missing or unparsable value leaves oaDateLastIndex at 0, which
                ' selects the full open below.
                If Date.TryParse(Application.Database.GetParam(lastUpdateParamName), Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, dateLastIndex) Then

                    ' Stamps are compared as OLE Automation dates: whole days plus a fraction, so
                    ' noon adds 0.5 to the day number.
                    oaDateLastIndex = dateLastIndex.ToOADate
                End If


                ' open the dataobject
                If oaDateLastIndex <> 0 Then
                    ' For example, configured criteria "Status=1" become "SolmelioStamp>=? AND
                    ' (Status=1)". The parentheses keep an OR inside the configured criteria from
                    ' bypassing the stamp check.
                    If dobj.Criterias = "" Then
                        criterias = "SolmelioStamp>=?"
                    Else
                        criterias = "SolmelioStamp>=? AND (" & dobj.Criterias & ")"
                    End If
                    dObject.Sections.Header.DataSet.OpenObject(OpenMode:=EvmeVio.OpenModeEnum.omDefault, criterias:=criterias,
                                                               CustomSelect:="",
                                                               OpenOptions:=EvmeVio.OpenOptionsEnum.ooDefault,
                                                               Parameters:=oaDateLastIndex)
                Else
                    ' On a first run or with an unreadable stamp, every record matching the
                    ' configured criteria is opened.
                    criterias = dobj.Criterias
                    dObject.Sections.Header.DataSet.OpenObject(OpenMode:=EvmeVio.OpenModeEnum.omDefault, criterias:=criterias,
                                                               CustomSelect:="",
                                                               OpenOptions:=EvmeVio.OpenOptionsEnum.ooDefault)
                End If


                ' update the index
                IndexingEngine.Index(dobj, dObject)
                ' If Index throws, this dataset is not closed and the loop stops before the run
                ' time is saved.
                dObject.Sections.Header.DataSet.CloseObject()
            Next
            ' Saved only after every data object has been processed. If any exception escapes,
            ' the old time is kept and the next run covers the same period again. The same
            ' applies when a data object was skipped for lack of view permission.
            If Not skippedObject Then
                Application.Database.SetParam(lastUpdateParamName, now.ToString(Globalization.CultureInfo.InvariantCulture))
            End If

        Catch ex As InvalidOperationException When TypeOf ex.InnerException Is Xml.XmlException
            ' Only an InvalidOperationException wrapping an XmlException is reported here; any
            ' other exception propagates out of UpdateIndex.
            MessageBox.Show("Failed to load indexing configuration in database. Make sure that indexing has been enabled for this database.", "Tordezo Indexing", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
    End Sub


End Module
