' Shows a checklist of the sections that can take attachments and saves which ones are left out.
' Sections come from AttachCommon.GetSectionsWithAttachments. A section starts unchecked when its
' key appears as a Name attribute in Outlook\AttachList.xml under the data path, and checked
' otherwise. Each item's Tag keeps the section key, so on OK the keys of unchecked items are
' passed to AttachCommon.SetAttachList. The select and deselect buttons set every item at once.
Imports Tordezo.Accounting.Addins.Common
Imports Tordezo.Accounting.Foundation
Imports Tordezo.Accounting.Foundation.Instances
Imports System.Xml

Public Class Attachement
    Private m_attachments As Collections.Hashtable

    Public Sub New()
        MyBase.New()

        Dim i As Integer

        Try
            InitializeComponent()

            Me.Text = Application.AppObject.GetText(12974)
            AttachementTitle.Text = Application.AppObject.GetText(12973)
            Ok.Text = Application.AppObject.GetText(1323)
            Cancel.Text = Application.AppObject.GetText(1321)
            btnSelectAll.Text = Application.AppObject.GetText(2881)
            btnDeselectAll.Text = Application.AppObject.GetText(2888)

            With AttachmentList
                Dim ch1 As ColumnHeader = .Columns.Add("Description", 1500, HorizontalAlignment.Left)
                ch1.Name = "Description"
                ch1 = Nothing
            End With

            Dim dicSections As Scripting.Dictionary = AttachCommon.GetSectionsWithAttachments()
            Dim dicExclusion As Scripting.Dictionary = New Scripting.Dictionary()

            Dim path As String = Tordezo.Foundation.Instances.Application.AppObject.DataPath(True, False) + "Outlook\AttachList.xml"
            If IO.File.Exists(path) Then
                Dim xmlDoc As XmlDocument = New XmlDocument
                ' Clearing the resolver keeps the load from fetching any external DTD or entity.
                xmlDoc.XmlResolver = Nothing
                xmlDoc.Load(path)

                Dim node As XmlNode
                ' Each child node needs a unique Name attribute. A missing attribute or a repeated
                ' name throws, the handler below reports it, and the list stays empty.
                For Each node In xmlDoc.DocumentElement.ChildNodes
                    dicExclusion.Add(node.Attributes.GetNamedItem("Name").Value, node.InnerText)
                Next
            End If

            ' Keys() and Items() are read at the same index, so each key stays paired with its
            ' description. With sections A="Alpha" and B="Beta" and only A in the file, Alpha
            ' starts unchecked and Beta checked.
            For i = 0 To dicSections.Count - 1
                If dicExclusion.Exists(dicSections.Keys()(i)) Then
                    With Me.AttachmentList.Items.Add(dicSections.Items()(i).ToString())
                        .Tag = dicSections.Keys()(i)
                        .Checked = False
                    End With
                Else
                    With Me.AttachmentList.Items.Add(dicSections.Items()(i).ToString())
                        .Tag = dicSections.Keys()(i)
                        .Checked = True
                    End With
                End If
            Next

        Catch ex As Exception
            MsgBox(ex.ToString, MsgBoxStyle.Critical, AddInCommon.GetMessageTitle)
        End Try

    End Sub

#Region "Event Handleres"
    ''' <summary>
    ''' Only unchecked items are collected, so the list passed on holds the excluded keys; in the
    ''' example above it would be [A].
    ''' </summary>
    Private Sub Ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Ok.Click
        Dim objAL As ArrayList = New ArrayList
        For Each item As ListViewItem In AttachmentList.Items
            If item.Checked = False Then
                objAL.Add(item.Tag)
            End If
        Next

        AttachCommon.SetAttachList(objAL)
    End Sub

    Private Sub btnSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectAll.Click
        SelectOrDeselectListView(True)
    End Sub

    Private Sub btnDeselectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeselectAll.Click
        SelectOrDeselectListView(False)
    End Sub
#End Region

    Private Sub SelectOrDeselectListView(ByVal value As Boolean)
        Try
            Dim item As ListViewItem
            For Each item In AttachmentList.Items
                item.Checked = value
            Next
        Catch ex As Exception

        End Try
    End Sub
End Class
