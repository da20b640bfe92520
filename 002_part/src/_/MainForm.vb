' Main window that lists receivables and send history for the current profile, and manages
' profiles, the log view and the settings dialogs. Startup, every switch from the Profile menu and
' every new profile end in LoadProfile. LoadProfile copies Common.CurrentProfile into the form's
' public fields, rebuilds the Parameters and Replacements dictionaries, and reruns the receivable
' filter, the history filter and the log view. The Profile menu is built from
' Common.Settings.GetProfiles, with exactly one checked entry for the active profile, and each
' entry is wired to ProfileItem_Click. Edits to the first column of the receivables grid are
' committed at once, so the selection counter follows each click.
Imports System.ComponentModel
Imports System.Text.RegularExpressions

Namespace ConfigTool
    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
    Partial Public Class MainForm
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' Nothing until LoadProfile sets it from Common.CurrentProfile.
        ''' </summary>
        Public Profile As App.Settings.PluginSettings

        ''' <summary>
        ''' Starts at Strings2.InitialProfileName(). MainForm_Load switches it to the first stored
        ''' profile when this name is not stored, and LoadProfile overwrites it with the loaded
        ''' profile's PluginName.
        ''' </summary>
        Public ProfileName As String = Strings2.InitialProfileName()
        ''' <summary>
        ''' Maps each of the seven mode keys to its label from Strings2.ModeLabel; LoadProfile
        ''' refills it from scratch.
        ''' </summary>
        Public Parameters As New Dictionary(Of String, String)
        ''' <summary>
        ''' Maps each valid address found under StringTable.KeyReportRecipient and
        ''' StringTable.KeyMailFrom to itself, so it holds zero, one or two entries after
        ''' LoadProfile.
        ''' </summary>
        Public Replacements As New Dictionary(Of String, String)

        ''' <summary>
        ''' Becomes True when a profile is picked from the Profile menu and False after a new
        ''' profile is created and loaded.
        ''' </summary>
        Public ProfileChanged As Boolean = False
        Public IsClosing As Boolean = False

        Public WorkFolder As String = Strings2.InitialWorkFolder()

        Public ChildProcess As Process
        Public FirstRun As Boolean = True
        Public LastFilter As String = Strings2.DefaultText()

        Private components As IContainer
        Friend WithEvents TabPage2 As Windows.Forms.TabPage
        Friend WithEvents txtLogFile As Windows.Forms.TextBox
        Dim HeaderCheckBox As New CheckBox
        Public ColumnSelection As PresentationControls.ListSelectionWrapper(Of WindowsApplication1.IColumn)


        Friend WithEvents MenuStrip1 As Windows.Forms.MenuStrip
        Friend WithEvents ProfileToolStripMenuItem As Windows.Forms.ToolStripMenuItem
        Friend WithEvents NowyToolStripMenuItem As Windows.Forms.ToolStripMenuItem
        Friend WithEvents AboutToolStripMenuItem As Windows.Forms.ToolStripMenuItem
        Friend WithEvents ToolStripSeparator1 As Windows.Forms.ToolStripSeparator
        Friend WithEvents dgNaleznosci As Windows.Forms.DataGridView
        Friend WithEvents dgHistoria As Windows.Forms.DataGridView
        Friend WithEvents lblNaleznosciCount As Windows.Forms.Label
        Friend WithEvents lblHistoryCount As Windows.Forms.Label
        Friend WithEvents lblProfile As Windows.Forms.Label
        Friend WithEvents LicencjaToolStripMenuItem As Windows.Forms.ToolStripMenuItem
        Friend WithEvents bgSendNow As BackgroundWorker
        Friend WithEvents bgSendSelected As BackgroundWorker
        Friend WithEvents Label18 As Windows.Forms.Label
        Friend WithEvents btnHistoryFilter As Windows.Forms.Button
        Friend WithEvents selHistoryType As Windows.Forms.ComboBox
        Friend WithEvents datHistoryTo As Windows.Forms.DateTimePicker
        Friend WithEvents datHistoryFrom As Windows.Forms.DateTimePicker
        Friend WithEvents bgGetSMSStatus As BackgroundWorker
        Friend WithEvents AktualizacjaMenuItem As Windows.Forms.ToolStripMenuItem
        Friend WithEvents btnSend As SplitButton.SplitButton
        Friend WithEvents cmsSend As Windows.Forms.ContextMenuStrip
        Friend WithEvents menuSendAll As Windows.Forms.ToolStripMenuItem
        Friend WithEvents menuSendSelectedOnly As Windows.Forms.ToolStripMenuItem
        Friend WithEvents menuSendSelectedEmail As Windows.Forms.ToolStripMenuItem
        Friend WithEvents menuSendSelectedSMS As Windows.Forms.ToolStripMenuItem
        Friend WithEvents selHistoryFilter As Windows.Forms.TextBox
        Friend WithEvents Label22 As Windows.Forms.Label
        Friend WithEvents menuNaleznosci As Windows.Forms.ContextMenuStrip
        Friend WithEvents menuHistory As Windows.Forms.ToolStripMenuItem
        Friend WithEvents ToolStripSeparator2 As Windows.Forms.ToolStripSeparator
        Friend WithEvents menuSendSelected As Windows.Forms.ToolStripMenuItem
        Friend WithEvents menuSendEmail As Windows.Forms.ToolStripMenuItem
        Friend WithEvents menuSendSms As Windows.Forms.ToolStripMenuItem
        Friend WithEvents colDataWys As Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents colTyp As Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents colStatus As Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents colIDX As Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents colDokumentNr As Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents colKlientNazwa As Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents colTermin As Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents colOpoznienie As Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents colWartosc2 As Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents colWartoscPierwotna As Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents cbNaleznosciFilter As Windows.Forms.ComboBox
        Friend WithEvents txtFilter As Windows.Forms.TextBox
        Friend WithEvents numFilterOverdueTo As Windows.Forms.NumericUpDown
        Friend WithEvents numFilterOverdueFrom As Windows.Forms.NumericUpDown
        Friend WithEvents dtFilterTo As Windows.Forms.DateTimePicker
        Friend WithEvents dtFilterFrom As Windows.Forms.DateTimePicker
        Friend WithEvents ToolStripSeparator3 As Windows.Forms.ToolStripSeparator
        Friend WithEvents menuListSettings As Windows.Forms.ToolStripMenuItem
        Friend WithEvents menuRefresh As Windows.Forms.ToolStripMenuItem
        Friend WithEvents ToolStripMenuItem1 As Windows.Forms.ToolStripMenuItem
        Friend WithEvents GeneralSettingsMenuItem As Windows.Forms.ToolStripMenuItem
        Friend WithEvents EmailSettingsMenuItem As Windows.Forms.ToolStripMenuItem
        Friend WithEvents SMSSettingsMenuItem As Windows.Forms.ToolStripMenuItem
        Friend WithEvents btnSettlementsExport As FontAwesome.Sharp.IconButton

        Public Sub New()
            InitializeComponent()
        End Sub

        ''' <summary>
        ''' Puts the result of Common.ReadLog (called with 1000 as its second argument) in the text
        ''' box, then moves the caret to the end and scrolls to it, so the end of the log is in
        ''' view. LoadProfile also calls this directly when loadLog is True.
        ''' </summary>
        Private Sub ShowLog(sender As Object, e As EventArgs) Handles btnGetLog.Click
            txtLogFile.Text = CStr(Common.ReadLog(Common.Settings.LogFile, 1000))
            txtLogFile.SelectionStart = txtLogFile.Text.Length
            txtLogFile.ScrollToCaret()
            txtLogFile.Refresh()
        End Sub

        Private Sub ClearLog(sender As Object, e As EventArgs) Handles btn_FlushLog.Click
            ' Any answer other than No goes ahead, which with YesNo buttons means only Yes. The
            ' text box is then reloaded the same way ShowLog does, so it shows the log as it is
            ' after clearing.
            If MessageBox.Show(Strings2.ClearLogQuestion(), Strings2.ClearLogTitle(), MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.No Then
                Common.ClearLog(Common.Settings.LogFile)
                txtLogFile.Text = CStr(Common.ReadLog(Common.Settings.LogFile, 1000))
            End If
        End Sub

        Private Sub NewProfile(sender As Object, e As EventArgs) Handles NowyToolStripMenuItem.Click
            If Not Common.IsProfileCreationAllowed() Then
                MsgBox(Strings2.ProfileLimitMessage(), MsgBoxStyle.Exclamation)
                Return
            End If
            ' InputBox returns an empty string on Cancel, so cancelling and entering nothing both
            ' skip the Length check silently, with no message.
            Dim newProfileName As String = InputBox(Strings2.NewProfilePrompt(), Strings2.NewProfileTitle(), Strings2.DefaultText())
            If newProfileName.Length <> 0 Then
                If Regex.IsMatch(newProfileName, Strings2.ProfileNamePattern()) Then
                    Common.Settings.CreateProfile(newProfileName)
                    ' The loop bound is read once, and each pass removes index 2. With 6 entries,
                    ' i runs 2 to 5 and removes four items. The first two entries stay, and every
                    ' entry after them is dropped.
                    For i As Integer = 2 To ProfileToolStripMenuItem.DropDownItems.Count - 1
                        ProfileToolStripMenuItem.DropDownItems.RemoveAt(2)
                    Next
                    ' The list is reread after CreateProfile, so it includes the new name, and the
                    ' new name is the only entry marked checked.
                    Dim profiles As Object = Common.Settings.GetProfiles(False)
                    For Each profileEntry As String In profiles
                        Dim item As New ToolStripMenuItem(profileEntry)
                        If profileEntry = newProfileName Then
                            item.Checked = True
                        End If
                        ProfileToolStripMenuItem.DropDownItems.Add(item)
                        AddHandler item.Click, AddressOf ProfileItem_Click
                    Next
                    ' The new profile is set before LoadProfile, which reads
                    ' Common.CurrentProfile. ProfileChanged ends False here, unlike a switch
                    ' through ProfileItem_Click.
                    Common.Settings.SetProfile(newProfileName)
                    LoadProfile(True, True)
                    ProfileChanged = False
                    Return
                End If
                MsgBox(Strings2.InvalidProfileNameMessage(), MsgBoxStyle.Exclamation)
            End If
        End Sub
        ''' <summary>
        ''' Opens the current profile, or the first one when it is missing, and lists the profiles
        ''' in the Profile menu. On the first start, with no profile at all, the current profile is
        ''' made from the default profile.
        ''' </summary>
        Private Sub MainForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
            ' With no stored profiles, the initial ProfileName is created. When profiles exist but
            ' that name is not among them, the first stored one is used instead; for example,
            ' profiles {"B","C"} make ProfileName "B".
            Dim profiles As List(Of String) = Common.Settings.GetProfiles(False)
            If profiles.Count = 0 Then
                Common.Settings.CreateProfile(ProfileName)
            ElseIf Not profiles.Contains(ProfileName) Then
                ProfileName = profiles(0)
            End If
            ' GetProfiles is called again rather than reusing the list above, so a profile just
            ' created also gets a menu entry.
            For Each profileEntry As String In Common.Settings.GetProfiles(False)
                Dim item As New ToolStripMenuItem(profileEntry) With {.Checked = (profileEntry = ProfileName)}
                ProfileToolStripMenuItem.DropDownItems.Add(item)
                AddHandler item.Click, AddressOf ProfileItem_Click
            Next
            ' The filters start on the last year of issue dates and the last month of history.
            dtFilterFrom.Value = Today.AddYears(-1)
            dtFilterTo.Value = Today
            datHistoryFrom.Value = Today.AddMonths(-1)
            ' Runs after the filter dates are set, so the filter handlers that LoadProfile calls
            ' find them in place. It also runs before LoadProfile, which takes its data from
            ' Common.CurrentProfile.
            Common.Settings.SetProfile(ProfileName)
            LoadProfile(True, True)
        End Sub

        ''' <summary>
        ''' Attached to every profile entry by MainForm_Load and NewProfile. Separators and other
        ''' non-menu items fail the TypeOf test and are skipped. The clicked entry's text is the
        ''' profile name passed to SetProfile.
        ''' </summary>
        Private Sub ProfileItem_Click(sender As Object, e As EventArgs)
            For Each item As ToolStripItem In ProfileToolStripMenuItem.DropDownItems
                If TypeOf item Is ToolStripMenuItem Then CType(item, ToolStripMenuItem).Checked = (item Is sender)
            Next
            Common.Settings.SetProfile(CType(sender, ToolStripMenuItem).Text)
            LoadProfile(True, True)
            ProfileChanged = True
        End Sub

        ''' <summary>
        ''' Takes over the current profile: its name, the reminder modes and the address sources of
        ''' the reminder settings; loadGrids reloads receivables and history, loadLog the log.
        ''' </summary>
        Public Sub LoadProfile(loadGrids As Boolean, loadLog As Boolean)
            ' Everything below reads from this profile, so a caller switching profiles calls
            ' Common.Settings.SetProfile first.
            Profile = Common.CurrentProfile
            ProfileName = Profile.PluginName
            lblProfile.Text = ProfileName
            ' Cleared before refilling because Dictionary.Add throws on a key that is already
            ' present, and this method runs on every profile load.
            Parameters.Clear()
            For Each mode As String In {StringTable.ModeAll, StringTable.Email, StringTable.Sms, StringTable.ModeList, StringTable.ModeGroupedAll, StringTable.ModeGroupedEmail, StringTable.ModeGroupedSms}
                Parameters.Add(mode, Strings2.ModeLabel(mode))
            Next
            Replacements.Clear()
            ' Each address is stored as both key and value. Assigning through the indexer rather
            ' than Add means that when both settings hold the same valid address, it is stored
            ' once instead of throwing. Missing keys and addresses rejected by
            ' Common.EmailValidator are skipped.
            For Each source As String In {StringTable.KeyReportRecipient, StringTable.KeyMailFrom}
                If Program.Settings.ContainsKey(source) AndAlso Common.EmailValidator.IsValid(Program.Settings(source)) Then Replacements(Program.Settings(source)) = Program.Settings(source)
            Next
            If loadGrids Then
                ' Both filter click handlers are called directly, with Me as sender, to refill the
                ' receivables and history grids.
                btnFilter_Click(Me, EventArgs.Empty)
                btnHistoryFilter_Click(Me, EventArgs.Empty)
            End If
            If loadLog Then ShowLog(Me, EventArgs.Empty)
        End Sub

        ''' <summary>
        ''' Counts the checked receivables after a check box changes.
        ''' </summary>
        Private Sub UpdateTotals(sender As Object, e As EventArgs) Handles dgNaleznosci.CellValueChanged
            ' The first part is Common.GetSelected over column 0 of dgNaleznosci and the second is
            ' the total row count. For example, 3 and 10 give "3", then Strings2.CounterSeparator,
            ' then "10".
            lblNaleznosciCount.Text = Common.GetSelected(dgNaleznosci, 0, True) & Strings2.CounterSeparator & dgNaleznosci.RowCount
        End Sub

        ''' <summary>
        ''' A check box edit stays pending until the cell loses focus, so CellValueChanged would not
        ''' fire on the click itself. Committing column 0 at once makes UpdateTotals run on each
        ''' click, while other columns keep the normal edit cycle.
        ''' </summary>
        Private Sub dgNaleznosci_CurrentCellDirtyStateChanged(sender As Object, e As EventArgs) Handles dgNaleznosci.CurrentCellDirtyStateChanged
            If dgNaleznosci.CurrentCell IsNot Nothing AndAlso dgNaleznosci.CurrentCell.ColumnIndex = 0 Then dgNaleznosci.CommitEdit(DataGridViewDataErrorContexts.Commit)
        End Sub

        ''' <summary>
        ''' Shows what was sent for the receivable under the cursor.
        ''' </summary>
        Private Sub menuHistory_Click(sender As Object, e As EventArgs) Handles menuHistory.Click
            ' With no current row there is no receivable to look up, so no dialog opens.
            If dgNaleznosci.CurrentRow Is Nothing Then Return
            Dim history As New FormHistoria
            ' The value of the row's second cell (index 1) is converted with CInt and passed to
            ' Common.SentLog.ForInvoice. The result becomes the dialog grid's data source.
            history.dgHistoria.DataSource = Common.SentLog.ForInvoice(CInt(dgNaleznosci.CurrentRow.Cells(1).Value))
            history.ShowDialog()
        End Sub

        ''' <summary>
        ''' Serves both GeneralSettingsMenuItem and menuListSettings. My.Forms supplies a default
        ''' instance, and a form shown with ShowDialog is hidden rather than disposed on close, so
        ''' each opening reuses the same instance.
        ''' </summary>
        Private Sub GeneralSettings_Click(sender As Object, e As EventArgs) Handles GeneralSettingsMenuItem.Click, menuListSettings.Click
            My.Forms.ContactSourceSettingsForm.ShowDialog()
        End Sub

        ''' <summary>
        ''' Opens the SMS settings dialog modally through its My.Forms default instance, in the same
        ''' way as GeneralSettings_Click.
        ''' </summary>
        Private Sub SMSSettingsMenuItem_Click(sender As Object, e As EventArgs) Handles SMSSettingsMenuItem.Click
            My.Forms.Form_sms.ShowDialog()
        End Sub
    End Class
End Namespace
