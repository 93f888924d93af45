' Exposes images and icons embedded in this assembly as manifest resources, through three classes
' of shared read-only properties. Each property passes a fixed file name to a private helper in
' its class. The helper adds the prefix "Tordezo.Foundation.Graphics." to that name and opens the
' matching resource stream from the assembly held in a shared field. Animations and Glyphs decode
' the stream into a System.Drawing Image, while Icons builds a 32 by 32 Icon and then closes the
' stream. No result is cached, so every property read decodes the resource again and returns a new
' object. No call order is needed, because the shared assembly field is set when a class is first
' used.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Reflection

''' <summary>
''' Serves the GIF resource status.gif. It repeats the same lookup helper as Glyphs rather than
''' sharing it, so a change to the resource prefix must be made in all three classes.
''' </summary>
Public Class Animations
    ''' <summary>
    ''' Initialized once per class when the class is first used. GetExecutingAssembly here yields
    ''' the assembly that contains this code, which is the one whose manifest carries the embedded
    ''' files.
    ''' </summary>
    Private Shared _executingAssembly As System.Reflection.Assembly = System.Reflection.Assembly.GetExecutingAssembly()

#Region " Animations "
    ''' <summary>
    ''' Builds the full resource name by appending name to the fixed prefix, so "status.gif" becomes
    ''' "Tordezo.Foundation.Graphics.status.gif". The lookup is case-sensitive, so the casing must
    ''' match the embedded name exactly. When no resource has that name, GetManifestResourceStream
    ''' returns Nothing and Image.FromStream then throws, so a wrong name shows up as an exception
    ''' on the property read, not as a null image. The stream is not closed here because an Image
    ''' created from a stream keeps using that stream for its lifetime.
    ''' </summary>
    Private Shared Function GetImageFromResource(ByVal name As String) As Image
        Return Image.FromStream( _
            _executingAssembly.GetManifestResourceStream( _
            "Tordezo.Foundation.Graphics." + name))
    End Function

    ''' <summary>
    ''' Decodes status.gif anew on each read. Callers that show it for a long time should keep the
    ''' returned Image rather than reading the property repeatedly, and dispose of it when done.
    ''' </summary>
    Public Shared ReadOnly Property Status() As Image
        Get
            Return GetImageFromResource("status.gif")
        End Get
    End Property
#End Region
End Class

''' <summary>
''' Maps each property to one PNG file name. The string literal, not the property name, is what must
''' match the embedded resource, as CloseForm and RemoveFilter show.
''' </summary>
Public Class Glyphs
    Private Shared _executingAssembly As System.Reflection.Assembly = System.Reflection.Assembly.GetExecutingAssembly()

#Region " Glyphs "
    ''' <summary>
    ''' Works the same way as the Animations helper: it adds the prefix to the name, throws on an
    ''' unknown name, and leaves the stream open for the returned Image to use.
    ''' </summary>
    Private Shared Function GetImageFromResource(ByVal name As String) As Image
        Return Image.FromStream( _
            _executingAssembly.GetManifestResourceStream( _
            "Tordezo.Foundation.Graphics." + name))
    End Function

#Region " Standard System Glyphs "
    ''' <summary>
    ''' Each of these getters performs a full manifest lookup and image decode, so the cost is paid
    ''' on every access and the returned Image belongs to the caller.
    ''' </summary>
    Public Shared ReadOnly Property Users() As Image
        Get
            Return GetImageFromResource("users.png")
        End Get
    End Property

    ''' <summary>
    ''' Brackets let the keyword New serve as a property name; callers write Glyphs.New without
    ''' them.
    ''' </summary>
    Public Shared ReadOnly Property [New]() As Image
        Get
            Return GetImageFromResource("new.png")
        End Get
    End Property

    Public Shared ReadOnly Property Open() As Image
        Get
            Return GetImageFromResource("open.png")
        End Get
    End Property

    Public Shared ReadOnly Property Close() As Image
        Get
            Return GetImageFromResource("close.png")
        End Get
    End Property

    Public Shared ReadOnly Property Save() As Image
        Get
            Return GetImageFromResource("save.png")
        End Get
    End Property

    Public Shared ReadOnly Property Restore() As Image
        Get
            Return GetImageFromResource("restore.png")
        End Get
    End Property

    Public Shared ReadOnly Property SwitchDBMS() As Image
        Get
            Return GetImageFromResource("switchdbms.png")
        End Get
    End Property

    Public Shared ReadOnly Property SwitchUsers() As Image
        Get
            Return GetImageFromResource("switchusers.png")
        End Get
    End Property

    ''' <summary>
    ''' Reads exit.png rather than a file named after the property, so renaming either the property
    ''' or the file does not keep the two in step.
    ''' </summary>
    Public Shared ReadOnly Property CloseForm() As Image
        Get
            Return GetImageFromResource("exit.png")
        End Get
    End Property

    Public Shared ReadOnly Property Cut() As Image
        Get
            Return GetImageFromResource("cut.png")
        End Get
    End Property

    Public Shared ReadOnly Property Copy() As Image
        Get
            Return GetImageFromResource("copy.png")
        End Get
    End Property

    Public Shared ReadOnly Property Paste() As Image
        Get
            Return GetImageFromResource("paste.png")
        End Get
    End Property

    Public Shared ReadOnly Property Tools() As Image
        Get
            Return GetImageFromResource("tools.png")
        End Get
    End Property

    Public Shared ReadOnly Property Dashboard() As Image
        Get
            Return GetImageFromResource("dashboard.png")
        End Get
    End Property

    Public Shared ReadOnly Property Messenger() As Image
        Get
            Return GetImageFromResource("messenger.png")
        End Get
    End Property

    Public Shared ReadOnly Property Connections() As Image
        Get
            Return GetImageFromResource("connections.png")
        End Get
    End Property

    Public Shared ReadOnly Property Licenses() As Image
        Get
            Return GetImageFromResource("licenses.png")
        End Get
    End Property

    Public Shared ReadOnly Property Calculator() As Image
        Get
            Return GetImageFromResource("calculator.png")
        End Get
    End Property

    Public Shared ReadOnly Property Email() As Image
        Get
            Return GetImageFromResource("email.png")
        End Get
    End Property

    Public Shared ReadOnly Property Internet() As Image
        Get
            Return GetImageFromResource("internet.png")
        End Get
    End Property

    Public Shared ReadOnly Property OnlineUser() As Image
        Get
            Return GetImageFromResource("onlineuser.png")
        End Get
    End Property

    Public Shared ReadOnly Property OfflineUser() As Image
        Get
            Return GetImageFromResource("offlineuser.png")
        End Get
    End Property

    Public Shared ReadOnly Property Form() As Image
        Get
            Return GetImageFromResource("form.png")
        End Get
    End Property

    Public Shared ReadOnly Property Print() As Image
        Get
            Return GetImageFromResource("print.png")
        End Get
    End Property

    Public Shared ReadOnly Property Help() As Image
        Get
            Return GetImageFromResource("help.png")
        End Get
    End Property

    Public Shared ReadOnly Property Home() As Image
        Get
            Return GetImageFromResource("home.png")
        End Get
    End Property

    Public Shared ReadOnly Property LiveHelp() As Image
        Get
            Return GetImageFromResource("livehelp.png")
        End Get
    End Property

    Public Shared ReadOnly Property NewPanel() As Image
        Get
            Return GetImageFromResource("newpanel.png")
        End Get
    End Property

    Public Shared ReadOnly Property DeletePanel() As Image
        Get
            Return GetImageFromResource("deletepanel.png")
        End Get
    End Property

    Public Shared ReadOnly Property Rename() As Image
        Get
            Return GetImageFromResource("rename.png")
        End Get
    End Property

    Public Shared ReadOnly Property NewChart() As Image
        Get
            Return GetImageFromResource("newchart.png")
        End Get
    End Property

    Public Shared ReadOnly Property DeleteChart() As Image
        Get
            Return GetImageFromResource("deletechart.png")
        End Get
    End Property

    Public Shared ReadOnly Property Refresh() As Image
        Get
            Return GetImageFromResource("refresh.png")
        End Get
    End Property

    Public Shared ReadOnly Property RefreshAll() As Image
        Get
            Return GetImageFromResource("refreshall.png")
        End Get
    End Property

    Public Shared ReadOnly Property ExportPicture() As Image
        Get
            Return GetImageFromResource("exportpicture.png")
        End Get
    End Property

    Public Shared ReadOnly Property FolderUp() As Image
        Get
            Return GetImageFromResource("folderup.png")
        End Get
    End Property

    Public Shared ReadOnly Property Properties() As Image
        Get
            Return GetImageFromResource("properties.png")
        End Get
    End Property

    Public Shared ReadOnly Property Delete() As Image
        Get
            Return GetImageFromResource("delete.png")
        End Get
    End Property

    Public Shared ReadOnly Property Search() As Image
        Get
            Return GetImageFromResource("search.png")
        End Get
    End Property

    Public Shared ReadOnly Property FormEdit() As Image
        Get
            Return GetImageFromResource("formedit.png")
        End Get
    End Property

    Public Shared ReadOnly Property Defrag() As Image
        Get
            Return GetImageFromResource("defrag.png")
        End Get
    End Property

    Public Shared ReadOnly Property Find() As Image
        Get
            Return GetImageFromResource("find.png")
        End Get
    End Property

    Public Shared ReadOnly Property SinglePageView() As Image
        Get
            Return GetImageFromResource("singlepageview.png")
        End Get
    End Property

    Public Shared ReadOnly Property MultiplePageView() As Image
        Get
            Return GetImageFromResource("multiplepageview.png")
        End Get
    End Property

    Public Shared ReadOnly Property ContinuousScroll() As Image
        Get
            Return GetImageFromResource("continuousscroll.png")
        End Get
    End Property

    Public Shared ReadOnly Property PreviousPage() As Image
        Get
            Return GetImageFromResource("previouspage.png")
        End Get
    End Property

    Public Shared ReadOnly Property NextPage() As Image
        Get
            Return GetImageFromResource("nextpage.png")
        End Get
    End Property

    Public Shared ReadOnly Property ZoomIn() As Image
        Get
            Return GetImageFromResource("zoomin.png")
        End Get
    End Property

    Public Shared ReadOnly Property ZoomOut() As Image
        Get
            Return GetImageFromResource("zoomout.png")
        End Get
    End Property

    Public Shared ReadOnly Property Customize() As Image
        Get
            Return GetImageFromResource("customize.png")
        End Get
    End Property

    Public Shared ReadOnly Property Screen() As Image
        Get
            Return GetImageFromResource("screen.png")
        End Get
    End Property

    Public Shared ReadOnly Property Report() As Image
        Get
            Return GetImageFromResource("report.png")
        End Get
    End Property

    Public Shared ReadOnly Property Page() As Image
        Get
            Return GetImageFromResource("page.png")
        End Get
    End Property

    Public Shared ReadOnly Property Import() As Image
        Get
            Return GetImageFromResource("import.png")
        End Get
    End Property

    Public Shared ReadOnly Property Export() As Image
        Get
            Return GetImageFromResource("export.png")
        End Get
    End Property
#End Region

#Region " Extended Method "
    ''' <summary>
    ''' The glyphs in this region are loaded exactly like the standard set above and differ from it
    ''' only in grouping.
    ''' </summary>
    Public Shared ReadOnly Property Modules() As Image
        Get
            Return GetImageFromResource("modules.png")
        End Get
    End Property

    Public Shared ReadOnly Property Tasks() As Image
        Get
            Return GetImageFromResource("tasks.png")
        End Get
    End Property

    Public Shared ReadOnly Property Network() As Image
        Get
            Return GetImageFromResource("network.png")
        End Get
    End Property

    Public Shared ReadOnly Property AutoTasks() As Image
        Get
            Return GetImageFromResource("autotasks.png")
        End Get
    End Property

    ''' <summary>
    ''' Served through the same path as the small glyphs. Nothing here scales it, so the returned
    ''' Image has whatever pixel size the embedded file has.
    ''' </summary>
    Public Shared ReadOnly Property DefaultSplash() As Image
        Get
            Return GetImageFromResource("defaultsplash.png")
        End Get
    End Property

    Public Shared ReadOnly Property CustomizeForm() As Image
        Get
            Return GetImageFromResource("customizeform.png")
        End Get
    End Property

    Public Shared ReadOnly Property AddExtendedForm() As Image
        Get
            Return GetImageFromResource("addextendedform.png")
        End Get
    End Property

    Public Shared ReadOnly Property AddReport() As Image
        Get
            Return GetImageFromResource("addreport.png")
        End Get
    End Property

    Public Shared ReadOnly Property AutomaticUpdates() As Image
        Get
            Return GetImageFromResource("automaticupdates.png")
        End Get
    End Property

    Public Shared ReadOnly Property CopyPicture() As Image
        Get
            Return GetImageFromResource("copypicture.png")
        End Get
    End Property

    ''' <summary>
    ''' [Stop], [Next] and [GoTo] in this region are bracketed for the same reason as [New]: each
    ''' name is a Visual Basic keyword.
    ''' </summary>
    Public Shared ReadOnly Property [Stop]() As Image
        Get
            Return GetImageFromResource("stop.png")
        End Get
    End Property

    Public Shared ReadOnly Property Pointer() As Image
        Get
            Return GetImageFromResource("pointer.png")
        End Get
    End Property

    Public Shared ReadOnly Property Toolbox() As Image
        Get
            Return GetImageFromResource("toolbox.png")
        End Get
    End Property

    Public Shared ReadOnly Property ClosedFolder() As Image
        Get
            Return GetImageFromResource("closedfolder.png")
        End Get
    End Property

    Public Shared ReadOnly Property OpenFolder() As Image
        Get
            Return GetImageFromResource("openfolder.png")
        End Get
    End Property

    Public Shared ReadOnly Property Database() As Image
        Get
            Return GetImageFromResource("database.png")
        End Get
    End Property

    Public Shared ReadOnly Property DataObject() As Image
        Get
            Return GetImageFromResource("dataobject.png")
        End Get
    End Property

    Public Shared ReadOnly Property HeaderTable() As Image
        Get
            Return GetImageFromResource("headertable.png")
        End Get
    End Property

    Public Shared ReadOnly Property DetailTable() As Image
        Get
            Return GetImageFromResource("detailtable.png")
        End Get
    End Property

    Public Shared ReadOnly Property Field() As Image
        Get
            Return GetImageFromResource("field.png")
        End Get
    End Property

    Public Shared ReadOnly Property ParamBuilder() As Image
        Get
            Return GetImageFromResource("parambuilder.png")
        End Get
    End Property

    ''' <summary>
    ''' First, Previous, [Next] and Last form a navigation set, but each one is loaded from its own
    ''' file, so replacing one file does not affect the others.
    ''' </summary>
    Public Shared ReadOnly Property First() As Image
        Get
            Return GetImageFromResource("first.png")
        End Get
    End Property

    Public Shared ReadOnly Property Previous() As Image
        Get
            Return GetImageFromResource("previous.png")
        End Get
    End Property

    Public Shared ReadOnly Property [Next]() As Image
        Get
            Return GetImageFromResource("next.png")
        End Get
    End Property

    Public Shared ReadOnly Property Last() As Image
        Get
            Return GetImageFromResource("last.png")
        End Get
    End Property

    Public Shared ReadOnly Property Backward() As Image
        Get
            Return GetImageFromResource("backward.png")
        End Get
    End Property

    Public Shared ReadOnly Property Forward() As Image
        Get
            Return GetImageFromResource("forward.png")
        End Get
    End Property

    Public Shared ReadOnly Property Right() As Image
        Get
            Return GetImageFromResource("right.png")
        End Get
    End Property

    Public Shared ReadOnly Property Webfile() As Image
        Get
            Return GetImageFromResource("webfile.png")
        End Get
    End Property

    Public Shared ReadOnly Property Info() As Image
        Get
            Return GetImageFromResource("info.png")
        End Get
    End Property

    Public Shared ReadOnly Property Warning() As Image
        Get
            Return GetImageFromResource("warning.png")
        End Get
    End Property

    Public Shared ReadOnly Property Filter() As Image
        Get
            Return GetImageFromResource("filter.png")
        End Get
    End Property

    ''' <summary>
    ''' The file name contains an underscore, remove_filter.png, unlike the joined lowercase names
    ''' elsewhere, so the literal must be kept exactly as written to match the embedded resource.
    ''' </summary>
    Public Shared ReadOnly Property RemoveFilter() As Image
        Get
            Return GetImageFromResource("remove_filter.png")
        End Get
    End Property

    ''' <summary>
    ''' Last glyph in the class; like all the others, it returns a newly decoded Image on each read.
    ''' </summary>
    Public Shared ReadOnly Property [GoTo]() As Image
        Get
            Return GetImageFromResource("goto.png")
        End Get
    End Property
#End Region
#End Region
End Class

''' <summary>
''' Unlike the image classes, this class returns Icon objects requested at 32 by 32, and its helper
''' closes the resource stream itself.
''' </summary>
Public Class Icons
    ''' <summary>
    ''' A separate copy of the executing assembly, filled the same way as in Animations and Glyphs,
    ''' since each class keeps its own shared field.
    ''' </summary>
    Private Shared _executingAssembly As System.Reflection.Assembly = System.Reflection.Assembly.GetExecutingAssembly()

#Region " Icons "
    ''' <summary>
    ''' The width and height are passed to the Icon constructor, which picks the image in the .ico
    ''' file that best matches that size. Every property below passes 32 and 32.
    ''' </summary>
    Private Shared Function GetIconFromResource(ByVal name As String, ByVal width As Integer, ByVal height As Integer) As Icon
        ' Using disposes of the stream even though Return sits inside the block. By then the Icon
        ' constructor has already read the icon data, so the Icon stays usable after the stream
        ' closes. An unknown name gives a Nothing stream, and the constructor then throws.
        Using stream As System.IO.Stream = _executingAssembly.GetManifestResourceStream( _
            "Tordezo.Foundation.Graphics." + name)
            Return New Icon(stream, width, height)
        End Using
    End Function

    ''' <summary>
    ''' Loads tordezo.ico at 32 by 32. A new Icon is created on each read, so callers that assign it
    ''' to a form should keep that instance.
    ''' </summary>
    Public Shared ReadOnly Property Tordezo() As Icon
        Get
            Return GetIconFromResource("tordezo.ico", 32, 32)
        End Get
    End Property

    Public Shared ReadOnly Property Chart() As Icon
        Get
            Return GetIconFromResource("chart.ico", 32, 32)
        End Get
    End Property

#Region " Point Icons "
    ''' <summary>
    ''' Five point icons follow, one per colour file, all requested at the same 32 by 32 size.
    ''' </summary>
    Public Shared ReadOnly Property BluePoint() As Icon
        Get
            Return GetIconFromResource("bluepoint.ico", 32, 32)
        End Get
    End Property

    Public Shared ReadOnly Property GreenPoint() As Icon
        Get
            Return GetIconFromResource("greenpoint.ico", 32, 32)
        End Get
    End Property

    Public Shared ReadOnly Property OrangePoint() As Icon
        Get
            Return GetIconFromResource("orangepoint.ico", 32, 32)
        End Get
    End Property

    Public Shared ReadOnly Property RedPoint() As Icon
        Get
            Return GetIconFromResource("redpoint.ico", 32, 32)
        End Get
    End Property

    ''' <summary>
    ''' Last of the point icons. Adding another colour means embedding its .ico under the same
    ''' namespace prefix and adding a property that passes its exact file name.
    ''' </summary>
    Public Shared ReadOnly Property YellowPoint() As Icon
        Get
            Return GetIconFromResource("yellowpoint.ico", 32, 32)
        End Get
    End Property
#End Region
#End Region
End Class
