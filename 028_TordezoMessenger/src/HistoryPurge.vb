Option Explicit On
Option Strict On

''' <summary>
''' Confirms with the user, then deletes stored messages from the DynaUserMessages table, optionally
''' keeping only those newer than a chosen number of days and/or those with no ReadDate; the combo
''' is rebuilt whenever the RefreshLanguageEvent fires.
''' </summary>
Public Class HistoryPurge

#Region " Help "
#End Region
#Region " Private Methods "

    ''' <summary>
    ''' Each item's value is a day count that PurgeHistory negates and adds to the current time, so
    ''' the labels and numbers must stay paired; refilling after a language change also resets the
    ''' selection to the first (one-day) entry.
    ''' </summary>
    Private Sub FillOlderThanCombo()

        With Me.cboOlderThan

            ' Clear collection
            .Items.Clear()

            ' Add items
            .Items.Add(Foundation.Instances.Resources.GetText(Lang.OneDay, Lang.Project), 1)
            .Items.Add(Foundation.Instances.Resources.GetText(Lang.TwoDays, Lang.Project), 2)
            .Items.Add(Foundation.Instances.Resources.GetText(Lang.SevenDays, Lang.Project), 7)
            .Items.Add(Foundation.Instances.Resources.GetText(Lang.FifteenDays, Lang.Project), 15)
            .Items.Add(Foundation.Instances.Resources.GetText(Lang.ThirtyDays, Lang.Project), 30)

            ' Select first item
            .SelectedIndex = 0

        End With

    End Sub

    ''' <summary>
    ''' Builds the DELETE from the two options; with neither set there is no WHERE clause and every
    ''' row in the table is removed.
    ''' </summary>
    Private Sub PurgeHistory()

        ' Build WHERE and execute statement
        Dim whereStatement As String = ""
        Dim sqlStatement As String = "DELETE FROM DynaUserMessages"
        Dim referenceDate As DateTime
        Dim needsDate As Boolean

        ' Compute
        If rdbPurgeOlderThan.Checked AndAlso (Me.cboOlderThan.SelectedItem IsNot Nothing) Then
            ' Choosing the 7-day item gives Now.AddDays(-7), so a message sent exactly seven days
            ' ago to the second is still matched by the inclusive comparison below.
            referenceDate = DateTime.Now.AddDays(0 - CInt(Me.cboOlderThan.SelectedItem.Value))
            ' The @1 placeholder is only present in this branch, which is why needsDate decides
            ' below whether a date argument is supplied.
            whereStatement = "SentDate <= @1 "
            needsDate = True
        End If

        ' Compute
        If chkRetainUnread.Checked Then

            ' The AND joiner is added only when a date condition already exists, giving "SentDate
            ' <= @1  AND ReadDate IS NOT NULL" with both options, or just the read-date condition
            ' when the purge-all option is chosen.
            If whereStatement <> "" Then
                whereStatement &= " AND "
            End If

            ' Restricting the delete to rows with a ReadDate is what leaves unread messages in
            ' place.
            whereStatement &= "ReadDate IS NOT NULL"

        End If

        ' Build final statement
        If whereStatement <> "" Then
            sqlStatement &= " WHERE " & whereStatement
        End If

        ' Execute
        If needsDate Then
            ' The reference date travels with the statement only when the text contains @1,
            ' keeping the argument list matched to the placeholders.
            Foundation.Instances.Application.Database.ExecuteNonQuery(sqlStatement, Nothing, referenceDate)
        Else
            Foundation.Instances.Application.Database.ExecuteNonQuery(sqlStatement, Nothing)
        End If

    End Sub

#End Region

#Region " Event Handling "

    ''' <summary>
    ''' Four confirmation texts cover the combinations of the date-range and retain-unread options;
    ''' the purge and close happen only after a Yes, and a No leaves the form open with nothing
    ''' deleted.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        Dim okToPurge As Boolean

        ' Verify
        If rdbPurgeOlderThan.Checked Then

            ' Verify
            If (Me.cboOlderThan.SelectedItem Is Nothing) Then

                ' The older-than option cannot proceed without a range, so the user is told, focus
                ' moves to the combo and the handler stops before any prompt.
                MessageBox.Show(Foundation.Instances.Resources.GetText(Lang.MustSelectPurgeRange, Lang.Project), _
                                Foundation.Instances.Application.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)

                Me.cboOlderThan.Focus()
                Exit Sub

            End If

            ' Set
            If chkRetainUnread.Checked Then

                ' Get message
                If (MessageBox.Show(String.Format(Globalization.CultureInfo.CurrentCulture, Foundation.Instances.Resources.GetText(Lang.AllMessagesOlderThanExcludingUnreadWillBeDeleted, Lang.Project), Me.cboOlderThan.SelectedItem.Text.ToLower(Globalization.CultureInfo.InvariantCulture)), _
                                    Foundation.Instances.Application.Title, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes) Then
                    okToPurge = True
                End If

            Else

                ' Get message
                If (MessageBox.Show(String.Format(Globalization.CultureInfo.CurrentCulture, Foundation.Instances.Resources.GetText(Lang.AllMessagesOlderThanWillBeDeleted, Lang.Project), Me.cboOlderThan.SelectedItem.Text.ToLower(Globalization.CultureInfo.InvariantCulture)), _
                                    Foundation.Instances.Application.Title, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes) Then
                    okToPurge = True
                End If

            End If

        Else

            ' Set
            If chkRetainUnread.Checked Then

                ' Get message
                If (MessageBox.Show(String.Format(Globalization.CultureInfo.CurrentCulture, Foundation.Instances.Resources.GetText(Lang.AllMessagesExcludingUnreadMessagesWillBeDeleted, Lang.Project), Me.cboOlderThan.SelectedItem.Text.ToLower(Globalization.CultureInfo.InvariantCulture)), _
                                    Foundation.Instances.Application.Title, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes) Then
                    okToPurge = True
                End If

            Else

                ' Get message
                If (MessageBox.Show(String.Format(Globalization.CultureInfo.CurrentCulture, Foundation.Instances.Resources.GetText(Lang.AllMessagesWillBeDeleted, Lang.Project), Me.cboOlderThan.SelectedItem.Text.ToLower(Globalization.CultureInfo.InvariantCulture)), _
                                    Foundation.Instances.Application.Title, MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes) Then
                    okToPurge = True
                End If

            End If

        End If

        ' Proceed
        If okToPurge Then

            ' Perform
            PurgeHistory()

            ' Close
            Me.Close()

        End If

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        ' Close
        Me.Close()

    End Sub

    ''' <summary>
    ''' This handler and the purge-all one both set the combo's enabled state, so whichever radio
    ''' button fires last still leaves the combo usable only while the older-than option is checked.
    ''' </summary>
    Private Sub rdbPurgeOlderThan_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbPurgeOlderThan.CheckedChanged

        ' Activate
        Me.cboOlderThan.Enabled = Me.rdbPurgeOlderThan.Checked

    End Sub

    Private Sub rdbPurgeAll_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbPurgeAll.CheckedChanged

        ' Desactivate
        Me.cboOlderThan.Enabled = Not Me.rdbPurgeAll.Checked

    End Sub

    ''' <summary>
    ''' Refilling here picks up label texts in the newly active language through the same GetText
    ''' lookups.
    ''' </summary>
    Private Sub HistoryPurge_RefreshLanguageEvent(ByVal onLanguageChange As Boolean) Handles Me.RefreshLanguageEvent

        ' Fill combo
        FillOlderThanCombo()
    End Sub

#End Region

End Class
