' Fills a dialog with localized captions, the product title and version, and a description of the
' current database connection. With no open database it keeps a compact layout; otherwise it
' widens the form so the connection caption fits. Any error during setup is shown in a message box
' instead of escaping the constructor.
Imports Tordezo.Accounting.Addins.Common
Imports Tordezo.Accounting.Foundation
Imports Tordezo.Accounting.Foundation.Instances

Public Class About

    Public Sub New()
        MyBase.New()

        Try
            'This call is required by the Windows Form Designer.
            InitializeComponent()
            'Add any initialization after the InitializeComponent() call

            Me.Text = Application.AppObject.GetText(3371)

            Me.CaptionVersion.Text = Application.AppObject.GetText(3374)

            Me.ProjectName.Text = Application.AppObject.TordezoTitle
            Me.Version.Text = Tordezo.Foundation.Instances.Application.AppObject.Version

            ' A missing connection and an empty database name are both treated as not connected,
            ' which selects the compact layout.
            If IsNothing(Tordezo.Foundation.Instances.Application.Database.Connection) = True OrElse _
                Tordezo.Foundation.Instances.Application.Database.DatabaseObject.DatabaseName = String.Empty Then

                Me.CaptionConnection.Text = Tordezo.Foundation.Instances.Application.Languages.GetText(1624, "Foundation")
                Me.Height = 135
                Me.CaptionConnection.Width = 165

            Else
                Me.ProjectName.Left = 272
                Me.Width = 750
                Me.Height = 160
                Me.CaptionConnection.Width = 738
                Me.CaptionConnection.Height = 45
                ' SQL Server shows only a localized label followed by the database name; other
                ' database systems show the full string from GetConnectionInfo.
                If Tordezo.Foundation.Instances.Application.Database.DatabaseObject.DBMS = SysaFen.DBMSEnum.deSQLServer Then
                    Me.CaptionConnection.Text = Tordezo.Foundation.Instances.Application.Languages.GetText(241, "Foundation") + " " + Tordezo.Foundation.Instances.Application.Database.DatabaseObject.DatabaseName
                Else
                    Me.CaptionConnection.Text = Tordezo.Foundation.Instances.Application.Database.DatabaseObject.GetConnectionInfo
                End If
            End If

        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, AddInCommon.GetMessageTitle)
        End Try

    End Sub

End Class
