' Edits the overdue-reminder settings held in Common.Settings through a dialog. Its Load handler
' fills combo boxes, list boxes and other controls from those settings, and its save button writes
' them back. Two DataTables with one Email-keyed schema back the all-sources and
' supplemental-sources lists. The add and remove buttons move rows between them, drag and drop
' reorders the supplemental list, and that order is saved as a comma-joined string. Several change
' handlers enable or disable dependent controls, and they also fire when Load assigns values, so
' the order of assignments in Load matters.
Namespace ConfigTool
    ''' <summary>
    ''' Settings dialog for overdue reminders. It loads from Common.Settings on Load, and OK writes
    ''' everything back and reloads the main window's profile.
    ''' </summary>
    Public Class ContactSourceSettingsForm

        ''' <summary>
        ''' Replacement addresses not yet chosen as supplemental recipients; rows move between this
        ''' table and dtDestination, so an Email key sits in only one of them at a time.
        ''' </summary>
        Dim dtSource As DataTable
        ''' <summary>
        ''' Chosen supplemental addresses, in the order they are shown and saved.
        ''' </summary>
        Dim dtDestination As DataTable

        Private Sub ContactSourceSettingsForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
            ' Any statement in this handler that raises an error is skipped, and execution carries
            ' on with the next one.
            On Error Resume Next
            ' The Parameters entries are shown by their Value, and SelectedValue returns their
            ' Key, which is what gets stored under "selMode".
            selMode.DataSource = New BindingSource(My.Forms.MainForm.Parameters, Nothing)
            selMode.DisplayMember = "Value"
            selMode.ValueMember = "Key"

            dtSource = New DataTable
            dtSource.Columns.Add("Email", GetType(String))
            dtSource.Columns.Add("EmailName", GetType(String))
            dtSource.Columns.Add("IsTo", GetType(Boolean))
            ' Making Email the primary key is what lets Rows.Find look up an address later in this
            ' handler. It also makes a second row with the same Email raise an error.
            dtSource.PrimaryKey = {dtSource.Columns(0)}


            ' Every replacement starts in the all-sources list; saved supplemental addresses are
            ' moved out further down.
            For Each i In My.Forms.MainForm.Replacements
                dtSource.Rows.Add(i.Key, i.Value, False)
            Next

            ' Clone copies the columns and the key but no rows, so the destination starts empty.
            dtDestination = dtSource.Clone

            selContactSource.DataSource = New BindingSource(My.Forms.MainForm.Replacements, Nothing)
            selContactSource.DisplayMember = "Value"
            selContactSource.ValueMember = "Key"

            listAllSources.DataSource = dtSource
            listAllSources.DisplayMember = "EmailName"
            listAllSources.ValueMember = "Email"

            listSupplementalSources.DataSource = dtDestination
            listSupplementalSources.DisplayMember = "EmailName"
            listSupplementalSources.ValueMember = "Email"

            selBankAccount.DataSource = Nothing

            Dim selValue As List(Of String)
            ' Bank accounts are only queried when both a company and a bank account are already
            ' stored; otherwise the user picks one in a modal selector first.
            If Common.Settings("selCompany").Length > 0 And Common.Settings("selBankAcct").Length > 0 Then
                selValue = Common.MailDb.GetActiveBankAccounts(Common.Settings("selCompany"), Common.Settings("selMode"), Common.Settings("selBankAcct"), Common.Settings("selCashAcct"), CBool(Common.Settings("includeDecom")))

                ' The stored account name is appended if the query did not return it, so the Text
                ' assignment further down can still show it.
                If Not selValue.Contains(Common.Settings("selBankAcctName")) Then selValue.Add(Common.Settings("selBankAcctName"))

                selBankAccount.DataSource = selValue

            Else
                BankAccountSelector.ShowDialog()
            End If

            ' When the license is invalid, test mode is forced on and shown in red;
            ' chkTestmode_CheckedChanged keeps it on if the later assignment from settings tries
            ' to clear it.
            If Program.License.IsValid() = False Then
                chkTestmode.Checked = True
                chkTestmode.ForeColor = Color.Red
            End If

            ' Assigning SelectedValue raises selMode_SelectedIndexChanged, which can clear and
            ' disable the flood-prevention box.
            selMode.SelectedValue = Common.Settings("selMode")
            selContactSource.SelectedValue = Common.Settings("selContactSource")
            chkSendCCtoManager.Checked = CBool(Common.Settings("notifySender"))
            chkIncludeZK.Checked = CBool(Common.Settings("includeZK"))

            txtMinOverdue.Value = CDec(Common.Settings("MinOverdue"))
            txtMaxOverdue.Value = CDec(Common.Settings("MaxOverdue"))
            txtMinAmount.Value = CDec(Common.Settings("MinInvoiceAmount"))
            txtMinDemand.Value = CDec(Common.Settings("minDemand"))

            ' When this changes the box, its CheckedChanged handler runs and sets the overdue
            ' range to 0 and 365, replacing the values just loaded above.
            chkUseInternalOverdue.Checked = CBool(Common.Settings("useInternalOverdue"))
            chkOmitUnenforcable.Checked = CBool(Common.Settings("omitEnforced"))
            chkAddInterest.Checked = CBool(Common.Settings("addInterestRate"))
            chkPreventFlood.Checked = CBool(Common.Settings("floodEnabled"))
            numPreventFlood.Value = CDec(Common.Settings("FloodInterval"))
            chkCreateJob.Checked = CBool(Common.Settings("createSingleJobs"))
            chkTestmode.Checked = CBool(Common.Settings("testMode"))

            selBankAccount.Text = Common.Settings("selBankAcctName")

            chkClientContactSupplemental.Checked = CBool(Common.Settings("supplementalEmailEnabled"))

            ' The saved list is comma-separated and in display order, so rows are added to
            ' dtDestination in that same order.
            Dim sEmailList As List(Of String) = Common.Settings("supplementalEmails").Split(","c).ToList

            For Each em In sEmailList
                ' Each saved address is looked up by its Email key, copied into a new destination
                ' row and removed from the source. This keeps it out of the all-sources list.
                Dim srcRow As DataRow = dtSource.Rows.Find(em)
                Dim destRow As DataRow = dtDestination.NewRow()
                destRow.ItemArray = srcRow.ItemArray
                dtSource.Rows.Remove(srcRow)
                dtDestination.Rows.Add(destRow)
            Next

        End Sub

        Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click

            ' A control showing the text "-Inf" is replaced with a fixed value before saving. For
            ' example, min overdue becomes -7, max overdue 730 and min demand 30.
            If txtMinOverdue.Text = "-Inf" Then txtMinOverdue.Text = -7
            If txtMaxOverdue.Text = "-Inf" Then txtMaxOverdue.Text = 730
            If txtMinDemand.Text = "-Inf" Then txtMinDemand.Text = 30

            Common.Settings("selMode") = selMode.SelectedValue
            Common.Settings("selContactSource") = selContactSource.SelectedValue
            Common.Settings("notifySender") = chkSendCCtoManager.Checked
            Common.Settings("selBankAcctName") = selBankAccount.Text
            Common.Settings("MinOverdue") = txtMinOverdue.Text
            Common.Settings("MaxOverdue") = txtMaxOverdue.Text
            Common.Settings("MinInvoiceAmount") = txtMinAmount.Text
            Common.Settings("minDemand") = txtMinDemand.Text
            Common.Settings("useInternalOverdue") = chkUseInternalOverdue.Checked
            Common.Settings("createSingleJobs") = chkCreateJob.Checked
            Common.Settings("includeZK") = chkIncludeZK.Checked
            Common.Settings("omitEnforced") = chkOmitUnenforcable.Checked
            Common.Settings("floodEnabled") = chkPreventFlood.Checked
            Common.Settings("addInterestRate") = chkAddInterest.Checked
            Common.Settings("FloodInterval") = numPreventFlood.Text
            Common.Settings("testMode") = chkTestmode.Checked

            Dim selValue As New List(Of String)

            ' Rows are read in table order, so drag-and-drop reordering is what determines the
            ' order of the saved comma-joined list.
            For Each i As DataRow In dtDestination.Rows
                selValue.Add(i.Item("Email"))
            Next
            Common.Settings("supplementalEmailEnabled") = chkClientContactSupplemental.Checked
            Common.Settings("supplementalEmails") = String.Join(",", selValue.ToArray)

            ' The values are pushed through syncSettings and saved. Only then is the main window's
            ' profile reloaded and this dialog closed.
            Common.Settings.syncSettings.OverdueSettings(True)
            Common.Settings.syncSettings.saveSettings()

            My.Forms.MainForm.LoadProfile(False, False)
            Me.Close()
        End Sub

        Private Sub chkPreventFlood_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkPreventFlood.CheckedChanged
            ' The interval field is only editable while flood prevention is on.
            numPreventFlood.Enabled = chkPreventFlood.Checked
        End Sub

        Private Sub selMode_SelectedIndexChanged(sender As Object, e As EventArgs) Handles selMode.SelectedIndexChanged
            ' A mode whose key contains this text turns flood prevention off and locks the box;
            ' other modes unlock it again but leave it unchecked.
            If selMode.SelectedValue.ToString.Contains("축합") Then
                chkPreventFlood.Checked = False
                chkPreventFlood.Enabled = False
            Else
                chkPreventFlood.Enabled = True
            End If

        End Sub

        ''' <summary>
        ''' With the internal overdue option on, the manual overdue range and its labels are
        ''' disabled. Either way, the range is set to 0 and 365.
        ''' </summary>
        Private Sub chkUseInternalOverdue_CheckedChanged(sender As Object, e As EventArgs) Handles chkUseInternalOverdue.CheckedChanged
            Label14.Enabled = Not chkUseInternalOverdue.Checked
            Label15.Enabled = Not chkUseInternalOverdue.Checked
            txtMinOverdue.Enabled = Not chkUseInternalOverdue.Checked
            txtMaxOverdue.Enabled = Not chkUseInternalOverdue.Checked
            txtMinOverdue.Value = 0
            txtMaxOverdue.Value = 365
        End Sub

        Private Sub chkTestmode_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkTestmode.CheckedChanged
            ' Re-checking the box inside its own handler means an invalid license cannot leave
            ' test mode off.
            If Program.License.IsValid() = False Then
                chkTestmode.Checked = True
            End If
        End Sub

        Private Sub listAllSources_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles listAllSources.MouseMove
            Dim index As Integer = Me.listAllSources.IndexFromPoint(e.Location)
            Dim dtt As System.Windows.Forms.ToolTip = Me.ToolTip1
            If (index <> -1 AndAlso index < Me.listAllSources.Items.Count) Then
                ' The tooltip is only set when the hovered item's name differs, so moving within
                ' one item does not reassign the same text.
                If dtt.GetToolTip(Me.listAllSources) <> Me.listAllSources.Items(index).Item("EmailName").ToString Then
                    dtt.SetToolTip(Me.listAllSources, Me.listAllSources.Items(index).Item("EmailName").ToString)
                End If
            Else
                dtt.SetToolTip(Me.listAllSources, "-Inf")
            End If
        End Sub

        Private Sub listSupplementalSources_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles listSupplementalSources.MouseMove
            Dim itemNum As Integer = listSupplementalSources.IndexFromPoint(e.Location)

            ' Moving with the left button held over an item starts a drag whose data is that
            ' item's index as an Integer; DragDrop reads it back.
            If MouseButtons = MouseButtons.Left Then
                If itemNum <> ListBox.NoMatches Then
                    listSupplementalSources.DoDragDrop(itemNum, DragDropEffects.Move)
                End If
            End If

            Dim dtt As System.Windows.Forms.ToolTip = Me.ToolTip1

            If (itemNum <> -1 AndAlso itemNum < Me.listSupplementalSources.Items.Count) Then
                If dtt.GetToolTip(Me.listSupplementalSources) <> Me.listSupplementalSources.Items(itemNum).Item("EmailName").ToString Then
                    dtt.SetToolTip(Me.listSupplementalSources, Me.listSupplementalSources.Items(itemNum).Item("EmailName").ToString)
                End If
            Else
                dtt.SetToolTip(Me.listSupplementalSources, "-Inf")
            End If

        End Sub

        Private Sub listSupplementalSources_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles listSupplementalSources.MouseDown
        End Sub

        Private Sub listSupplementalSources_DragOver(ByVal sender As Object, ByVal e As DragEventArgs) Handles listSupplementalSources.DragOver
            e.Effect = DragDropEffects.Move
        End Sub

        Private Sub listSupplementalSources_DragDrop(ByVal sender As Object, ByVal e As DragEventArgs) Handles listSupplementalSources.DragDrop
            If e.Effect = DragDropEffects.Move Then
                ' The drop point comes in screen coordinates and is converted to list coordinates.
                ' A drop below the last item gives -1 and is ignored.
                Dim dropIndex As Integer = Me.listSupplementalSources.IndexFromPoint(Me.listSupplementalSources.PointToClient(New Point(e.X, e.Y)))
                If dropIndex <> -1 Then
                    Dim dvr As DataRowView = Me.listSupplementalSources.Items(e.Data.GetData(GetType(Integer)))
                    ' The row's values are copied into a fresh row before the original is removed.
                    ' Because removal happens before insertion, the Email key is never in the
                    ' table twice.
                    Dim dr As DataRow = dtDestination.NewRow()
                    dr.ItemArray = dvr.Row.ItemArray
                    ' The insert index counts rows after the removal. With rows A, B, C, dragging
                    ' A onto index 2 removes it to leave B, C, then inserts at 2, giving B, C, A.
                    dtDestination.Rows.RemoveAt(e.Data.GetData(GetType(Integer)))
                    dtDestination.Rows.InsertAt(dr, dropIndex)
                End If
            End If
        End Sub

        Private Sub btnAddSupEmail_Click(sender As Object, e As EventArgs) Handles btnAddSupEmail.Click
            If listAllSources.SelectedItem IsNot Nothing Then
                ' The selected row is copied into the other table and then removed from this one,
                ' so the address moves rather than appearing in both lists.
                Dim selRow As DataRow = CType(Me.listAllSources.SelectedItem, DataRowView).Row
                Dim newRow As DataRow = dtDestination.NewRow()
                newRow.ItemArray = selRow.ItemArray

                dtSource.Rows.Remove(selRow)
                dtDestination.Rows.Add(newRow)

            End If
        End Sub

        Private Sub btnRemoveSupEmail_Click(sender As Object, e As EventArgs) Handles btnRemoveSupEmail.Click
            If listSupplementalSources.SelectedItem IsNot Nothing Then
                Dim selRow As DataRow = CType(Me.listSupplementalSources.SelectedItem, DataRowView).Row
                ' This is the reverse of btnAddSupEmail_Click. The address returns to the end of
                ' the all-sources list, not to its earlier position.
                Dim newRow As DataRow = dtSource.NewRow()
                newRow.ItemArray = selRow.ItemArray

                dtDestination.Rows.Remove(selRow)
                dtSource.Rows.Add(newRow)
            End If

        End Sub

        Private Sub chkClientContactSupplemental_CheckedChanged(sender As Object, e As EventArgs) Handles chkClientContactSupplemental.CheckedChanged
            ' All supplemental-email controls follow this one box, so the lists can only be edited
            ' while the feature is enabled.
            Label6.Enabled = chkClientContactSupplemental.Checked
            Label7.Enabled = chkClientContactSupplemental.Checked
            Label8.Enabled = chkClientContactSupplemental.Checked
            btnAddSupEmail.Enabled = chkClientContactSupplemental.Checked
            btnRemoveSupEmail.Enabled = chkClientContactSupplemental.Checked
            listAllSources.Enabled = chkClientContactSupplemental.Checked
            listSupplementalSources.Enabled = chkClientContactSupplemental.Checked
        End Sub
    End Class
End Namespace
