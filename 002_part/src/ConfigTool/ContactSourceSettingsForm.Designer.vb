Namespace ConfigTool
    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Class ContactSourceSettingsForm
        Inherits System.Windows.Forms.Form

        'Form overrides dispose to clean up the component list.
        <System.Diagnostics.DebuggerNonUserCode()> _
        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            Try
                If disposing AndAlso components IsNot Nothing Then
                    components.Dispose()
                End If
            Finally
                MyBase.Dispose(disposing)
            End Try
        End Sub

        'Required by the Windows Form Designer
        Private components As System.ComponentModel.IContainer

        'NOTE: The following procedure is required by the Windows Form Designer
        'It can be modified using the Windows Form Designer.  
        'Do not modify it using the code editor.
        <System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeComponent()
            Me.components = New System.ComponentModel.Container()
            Me.btnCancel = New System.Windows.Forms.Button()
            Me.btnSave = New System.Windows.Forms.Button()
            Me.TabControl1 = New System.Windows.Forms.TabControl()
            Me.TabPage1 = New System.Windows.Forms.TabPage()
            Me.chkAddInterest = New System.Windows.Forms.CheckBox()
            Me.chkSendCCtoManager = New System.Windows.Forms.CheckBox()
            Me.chkIncludeZK = New System.Windows.Forms.CheckBox()
            Me.txtMinDemand = New System.Windows.Forms.NumericUpDown()
            Me.Label12 = New System.Windows.Forms.Label()
            Me.numPreventFlood = New System.Windows.Forms.NumericUpDown()
            Me.chkPreventFlood = New System.Windows.Forms.CheckBox()
            Me.txtMinAmount = New System.Windows.Forms.NumericUpDown()
            Me.chkOmitUnenforcable = New System.Windows.Forms.CheckBox()
            Me.txtMaxOverdue = New System.Windows.Forms.NumericUpDown()
            Me.selBankAccount = New System.Windows.Forms.ComboBox()
            Me.chkCreateJob = New System.Windows.Forms.CheckBox()
            Me.chkUseInternalOverdue = New System.Windows.Forms.CheckBox()
            Me.txtMinOverdue = New System.Windows.Forms.NumericUpDown()
            Me.selMode = New System.Windows.Forms.ComboBox()
            Me.Label11 = New System.Windows.Forms.Label()
            Me.Label15 = New System.Windows.Forms.Label()
            Me.Label14 = New System.Windows.Forms.Label()
            Me.Label13 = New System.Windows.Forms.Label()
            Me.TabPage2 = New System.Windows.Forms.TabPage()
            Me.btnAddSupEmail = New FontAwesome.Sharp.IconButton()
            Me.btnRemoveSupEmail = New FontAwesome.Sharp.IconButton()
            Me.selContactSource = New System.Windows.Forms.ComboBox()
            Me.Label8 = New System.Windows.Forms.Label()
            Me.Label7 = New System.Windows.Forms.Label()
            Me.Label6 = New System.Windows.Forms.Label()
            Me.listAllSources = New System.Windows.Forms.ListBox()
            Me.listSupplementalSources = New System.Windows.Forms.ListBox()
            Me.chkClientContactSupplemental = New System.Windows.Forms.CheckBox()
            Me.Label39 = New System.Windows.Forms.Label()
            Me.chkTestmode = New System.Windows.Forms.CheckBox()
            Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
            Me.TabControl1.SuspendLayout()
            Me.TabPage1.SuspendLayout()
            CType(Me.txtMinDemand, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.numPreventFlood, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.txtMinAmount, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.txtMaxOverdue, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.txtMinOverdue, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.TabPage2.SuspendLayout()
            Me.SuspendLayout()
            '
            'btnCancel
            '
            Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
            Me.btnCancel.Location = New System.Drawing.Point(276, 482)
            Me.btnCancel.Name = "btnCancel"
            Me.btnCancel.Size = New System.Drawing.Size(75, 23)
            Me.btnCancel.TabIndex = 48
            Me.btnCancel.Text = "Cancel"
            Me.btnCancel.UseVisualStyleBackColor = True
            '
            'btnSave
            '
            Me.btnSave.Location = New System.Drawing.Point(188, 482)
            Me.btnSave.Name = "btnSave"
            Me.btnSave.Size = New System.Drawing.Size(75, 23)
            Me.btnSave.TabIndex = 47
            Me.btnSave.Text = "OK"
            Me.btnSave.UseVisualStyleBackColor = True
            '
            'TabControl1
            '
            Me.TabControl1.Controls.Add(Me.TabPage1)
            Me.TabControl1.Controls.Add(Me.TabPage2)
            Me.TabControl1.Location = New System.Drawing.Point(12, 73)
            Me.TabControl1.Name = "TabControl1"
            Me.TabControl1.SelectedIndex = 0
            Me.TabControl1.Size = New System.Drawing.Size(502, 392)
            Me.TabControl1.TabIndex = 49
            '
            'TabPage1
            '
            Me.TabPage1.Controls.Add(Me.chkAddInterest)
            Me.TabPage1.Controls.Add(Me.chkSendCCtoManager)
            Me.TabPage1.Controls.Add(Me.chkIncludeZK)
            Me.TabPage1.Controls.Add(Me.txtMinDemand)
            Me.TabPage1.Controls.Add(Me.Label12)
            Me.TabPage1.Controls.Add(Me.numPreventFlood)
            Me.TabPage1.Controls.Add(Me.chkPreventFlood)
            Me.TabPage1.Controls.Add(Me.txtMinAmount)
            Me.TabPage1.Controls.Add(Me.chkOmitUnenforcable)
            Me.TabPage1.Controls.Add(Me.txtMaxOverdue)
            Me.TabPage1.Controls.Add(Me.selBankAccount)
            Me.TabPage1.Controls.Add(Me.chkCreateJob)
            Me.TabPage1.Controls.Add(Me.chkUseInternalOverdue)
            Me.TabPage1.Controls.Add(Me.txtMinOverdue)
            Me.TabPage1.Controls.Add(Me.selMode)
            Me.TabPage1.Controls.Add(Me.Label11)
            Me.TabPage1.Controls.Add(Me.Label15)
            Me.TabPage1.Controls.Add(Me.Label14)
            Me.TabPage1.Controls.Add(Me.Label13)
            Me.TabPage1.Location = New System.Drawing.Point(4, 22)
            Me.TabPage1.Name = "TabPage1"
            Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
            Me.TabPage1.Size = New System.Drawing.Size(494, 366)
            Me.TabPage1.TabIndex = 0
            Me.TabPage1.Text = "Configuration"
            Me.TabPage1.UseVisualStyleBackColor = True
            '
            'chkAddInterest
            '
            Me.chkAddInterest.Location = New System.Drawing.Point(30, 185)
            Me.chkAddInterest.Name = "chkAddInterest"
            Me.chkAddInterest.Size = New System.Drawing.Size(434, 20)
            Me.chkAddInterest.TabIndex = 46
            Me.chkAddInterest.Text = "Add interest rate"
            Me.chkAddInterest.UseVisualStyleBackColor = True
            '
            'chkSendCCtoManager
            '
            Me.chkSendCCtoManager.Location = New System.Drawing.Point(30, 214)
            Me.chkSendCCtoManager.Name = "chkSendCCtoManager"
            Me.chkSendCCtoManager.Size = New System.Drawing.Size(434, 20)
            Me.chkSendCCtoManager.TabIndex = 47
            Me.chkSendCCtoManager.Text = "Send CC copy of all emails to the sender"
            Me.chkSendCCtoManager.UseVisualStyleBackColor = True
            '
            'chkIncludeZK
            '
            Me.chkIncludeZK.Location = New System.Drawing.Point(30, 268)
            Me.chkIncludeZK.Name = "chkIncludeZK"
            Me.chkIncludeZK.Size = New System.Drawing.Size(434, 20)
            Me.chkIncludeZK.TabIndex = 49
            Me.chkIncludeZK.Text = "Include ZK"
            Me.chkIncludeZK.UseVisualStyleBackColor = True
            '
            'txtMinDemand
            '
            Me.txtMinDemand.Location = New System.Drawing.Point(312, 85)
            Me.txtMinDemand.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
            Me.txtMinDemand.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
            Me.txtMinDemand.Name = "txtMinDemand"
            Me.txtMinDemand.Size = New System.Drawing.Size(43, 20)
            Me.txtMinDemand.TabIndex = 42
            Me.txtMinDemand.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            Me.txtMinDemand.Value = New Decimal(New Integer() {30, 0, 0, 0})
            '
            'Label12
            '
            Me.Label12.AutoSize = True
            Me.Label12.Location = New System.Drawing.Point(157, 88)
            Me.Label12.Name = "Label12"
            Me.Label12.Size = New System.Drawing.Size(229, 13)
            Me.Label12.TabIndex = 50
            Me.Label12.Text = "Prevent flood - Days between each client email"
            '
            'numPreventFlood
            '
            Me.numPreventFlood.Enabled = False
            Me.numPreventFlood.Location = New System.Drawing.Point(380, 158)
            Me.numPreventFlood.Name = "numPreventFlood"
            Me.numPreventFlood.Size = New System.Drawing.Size(38, 20)
            Me.numPreventFlood.TabIndex = 45
            Me.numPreventFlood.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            '
            'chkPreventFlood
            '
            Me.chkPreventFlood.Location = New System.Drawing.Point(30, 158)
            Me.chkPreventFlood.Name = "chkPreventFlood"
            Me.chkPreventFlood.Size = New System.Drawing.Size(434, 20)
            Me.chkPreventFlood.TabIndex = 44
            Me.chkPreventFlood.Text = "Prevent flood"
            Me.chkPreventFlood.UseVisualStyleBackColor = True
            '
            'txtMinAmount
            '
            Me.txtMinAmount.Location = New System.Drawing.Point(375, 59)
            Me.txtMinAmount.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
            Me.txtMinAmount.Name = "txtMinAmount"
            Me.txtMinAmount.Size = New System.Drawing.Size(42, 20)
            Me.txtMinAmount.TabIndex = 41
            Me.txtMinAmount.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            '
            'chkOmitUnenforcable
            '
            Me.chkOmitUnenforcable.Location = New System.Drawing.Point(30, 241)
            Me.chkOmitUnenforcable.Name = "chkOmitUnenforcable"
            Me.chkOmitUnenforcable.Size = New System.Drawing.Size(434, 20)
            Me.chkOmitUnenforcable.TabIndex = 48
            Me.chkOmitUnenforcable.Text = "Omit for 'Legal profiles' where country is assigned with claim status is unenforce" &
        "able"
            Me.chkOmitUnenforcable.UseVisualStyleBackColor = True
            '
            'txtMaxOverdue
            '
            Me.txtMaxOverdue.Location = New System.Drawing.Point(225, 59)
            Me.txtMaxOverdue.Maximum = New Decimal(New Integer() {9999, 0, 0, 0})
            Me.txtMaxOverdue.Minimum = New Decimal(New Integer() {6, 0, 0, -2147483648})
            Me.txtMaxOverdue.Name = "txtMaxOverdue"
            Me.txtMaxOverdue.Size = New System.Drawing.Size(52, 20)
            Me.txtMaxOverdue.TabIndex = 40
            Me.txtMaxOverdue.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            Me.txtMaxOverdue.Value = New Decimal(New Integer() {9999, 0, 0, 0})
            '
            'selBankAccount
            '
            Me.selBankAccount.FormattingEnabled = True
            Me.selBankAccount.Location = New System.Drawing.Point(159, 116)
            Me.selBankAccount.Name = "selBankAccount"
            Me.selBankAccount.Size = New System.Drawing.Size(305, 21)
            Me.selBankAccount.TabIndex = 43
            '
            'chkCreateJob
            '
            Me.chkCreateJob.Location = New System.Drawing.Point(30, 322)
            Me.chkCreateJob.Name = "chkCreateJob"
            Me.chkCreateJob.Size = New System.Drawing.Size(434, 20)
            Me.chkCreateJob.TabIndex = 51
            Me.chkCreateJob.Text = "Create one job per overdue invoice instead of one per claim"
            Me.chkCreateJob.UseVisualStyleBackColor = True
            '
            'chkUseInternalOverdue
            '
            Me.chkUseInternalOverdue.Location = New System.Drawing.Point(30, 295)
            Me.chkUseInternalOverdue.Name = "chkUseInternalOverdue"
            Me.chkUseInternalOverdue.Size = New System.Drawing.Size(434, 20)
            Me.chkUseInternalOverdue.TabIndex = 50
            Me.chkUseInternalOverdue.Text = "Automatically send internal overdue notice with SMS"
            Me.chkUseInternalOverdue.UseVisualStyleBackColor = True
            '
            'txtMinOverdue
            '
            Me.txtMinOverdue.AutoSize = True
            Me.txtMinOverdue.Location = New System.Drawing.Point(159, 59)
            Me.txtMinOverdue.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
            Me.txtMinOverdue.Minimum = New Decimal(New Integer() {60, 0, 0, -2147483648})
            Me.txtMinOverdue.Name = "txtMinOverdue"
            Me.txtMinOverdue.Size = New System.Drawing.Size(43, 20)
            Me.txtMinOverdue.TabIndex = 39
            Me.txtMinOverdue.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            '
            'selMode
            '
            Me.selMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
            Me.selMode.FormattingEnabled = True
            Me.selMode.Location = New System.Drawing.Point(159, 18)
            Me.selMode.Name = "selMode"
            Me.selMode.Size = New System.Drawing.Size(305, 21)
            Me.selMode.TabIndex = 37
            '
            'Label11
            '
            Me.Label11.AutoSize = True
            Me.Label11.Location = New System.Drawing.Point(22, 21)
            Me.Label11.Name = "Label11"
            Me.Label11.Size = New System.Drawing.Size(57, 13)
            Me.Label11.TabIndex = 47
            Me.Label11.Text = "Client type"
            '
            'Label15
            '
            Me.Label15.AutoSize = True
            Me.Label15.Location = New System.Drawing.Point(205, 62)
            Me.Label15.Name = "Label15"
            Me.Label15.Size = New System.Drawing.Size(241, 13)
            Me.Label15.TabIndex = 36
            Me.Label15.Text = "<> - You can't work with overdues less than this."
            '
            'Label14
            '
            Me.Label14.AutoSize = True
            Me.Label14.Location = New System.Drawing.Point(22, 63)
            Me.Label14.Name = "Label14"
            Me.Label14.Size = New System.Drawing.Size(121, 13)
            Me.Label14.TabIndex = 35
            Me.Label14.Text = "Minimum invoice amount"
            '
            'Label13
            '
            Me.Label13.AutoSize = True
            Me.Label13.Location = New System.Drawing.Point(22, 119)
            Me.Label13.Name = "Label13"
            Me.Label13.Size = New System.Drawing.Size(103, 13)
            Me.Label13.TabIndex = 34
            Me.Label13.Text = "Preferred bank/cash"
            '
            'TabPage2
            '
            Me.TabPage2.Controls.Add(Me.btnAddSupEmail)
            Me.TabPage2.Controls.Add(Me.btnRemoveSupEmail)
            Me.TabPage2.Controls.Add(Me.selContactSource)
            Me.TabPage2.Controls.Add(Me.Label8)
            Me.TabPage2.Controls.Add(Me.Label7)
            Me.TabPage2.Controls.Add(Me.Label6)
            Me.TabPage2.Controls.Add(Me.listAllSources)
            Me.TabPage2.Controls.Add(Me.listSupplementalSources)
            Me.TabPage2.Controls.Add(Me.chkClientContactSupplemental)
            Me.TabPage2.Controls.Add(Me.Label39)
            Me.TabPage2.Location = New System.Drawing.Point(4, 22)
            Me.TabPage2.Name = "TabPage2"
            Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
            Me.TabPage2.Size = New System.Drawing.Size(494, 366)
            Me.TabPage2.TabIndex = 1
            Me.TabPage2.Text = "Supplemental Invoice Emails"
            Me.TabPage2.UseVisualStyleBackColor = True
            '
            'btnAddSupEmail
            '
            Me.btnAddSupEmail.IconChar = FontAwesome.Sharp.IconChar.AngleLeft
            Me.btnAddSupEmail.IconColor = System.Drawing.Color.Black
            Me.btnAddSupEmail.IconFont = FontAwesome.Sharp.IconFont.Auto
            Me.btnAddSupEmail.IconSize = 20
            Me.btnAddSupEmail.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
            Me.btnAddSupEmail.Location = New System.Drawing.Point(239, 157)
            Me.btnAddSupEmail.Name = "btnAddSupEmail"
            Me.btnAddSupEmail.Size = New System.Drawing.Size(34, 32)
            Me.btnAddSupEmail.TabIndex = 65
            Me.btnAddSupEmail.UseVisualStyleBackColor = True
            '
            'btnRemoveSupEmail
            '
            Me.btnRemoveSupEmail.IconChar = FontAwesome.Sharp.IconChar.AngleRight
            Me.btnRemoveSupEmail.IconColor = System.Drawing.Color.Black
            Me.btnRemoveSupEmail.IconFont = FontAwesome.Sharp.IconFont.Auto
            Me.btnRemoveSupEmail.IconSize = 20
            Me.btnRemoveSupEmail.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
            Me.btnRemoveSupEmail.Location = New System.Drawing.Point(239, 195)
            Me.btnRemoveSupEmail.Name = "btnRemoveSupEmail"
            Me.btnRemoveSupEmail.Size = New System.Drawing.Size(34, 32)
            Me.btnRemoveSupEmail.TabIndex = 64
            Me.btnRemoveSupEmail.UseVisualStyleBackColor = True
            '
            'selContactSource
            '
            Me.selContactSource.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
            Me.selContactSource.FormattingEnabled = True
            Me.selContactSource.Location = New System.Drawing.Point(159, 18)
            Me.selContactSource.Name = "selContactSource"
            Me.selContactSource.Size = New System.Drawing.Size(305, 21)
            Me.selContactSource.TabIndex = 51
            '
            'Label8
            '
            Me.Label8.AutoSize = True
            Me.Label8.Enabled = False
            Me.Label8.Location = New System.Drawing.Point(22, 311)
            Me.Label8.Name = "Label8"
            Me.Label8.Size = New System.Drawing.Size(416, 13)
            Me.Label8.TabIndex = 63
            Me.Label8.Text = "If two emails are equal, but with different roles, both will be included in the s" &
        "upplementary notification."
            '
            'Label7
            '
            Me.Label7.AutoSize = True
            Me.Label7.Enabled = False
            Me.Label7.Location = New System.Drawing.Point(276, 94)
            Me.Label7.Name = "Label7"
            Me.Label7.Size = New System.Drawing.Size(86, 13)
            Me.Label7.TabIndex = 62
            Me.Label7.Text = "Supplemental list"
            '
            'Label6
            '
            Me.Label6.AutoSize = True
            Me.Label6.Enabled = False
            Me.Label6.Location = New System.Drawing.Point(22, 94)
            Me.Label6.Name = "Label6"
            Me.Label6.Size = New System.Drawing.Size(83, 13)
            Me.Label6.TabIndex = 61
            Me.Label6.Text = "All main emails"
            '
            'listAllSources
            '
            Me.listAllSources.BackColor = System.Drawing.SystemColors.MenuBar
            Me.listAllSources.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            Me.listAllSources.Enabled = False
            Me.listAllSources.FormattingEnabled = True
            Me.listAllSources.ImeMode = System.Windows.Forms.ImeMode.NoControl
            Me.listAllSources.Location = New System.Drawing.Point(279, 113)
            Me.listAllSources.Name = "listAllSources"
            Me.listAllSources.Size = New System.Drawing.Size(185, 184)
            Me.listAllSources.TabIndex = 60
            '
            'listSupplementalSources
            '
            Me.listSupplementalSources.AllowDrop = True
            Me.listSupplementalSources.BackColor = System.Drawing.SystemColors.Menu
            Me.listSupplementalSources.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            Me.listSupplementalSources.Enabled = False
            Me.listSupplementalSources.FormattingEnabled = True
            Me.listSupplementalSources.Location = New System.Drawing.Point(25, 113)
            Me.listSupplementalSources.Margin = New System.Windows.Forms.Padding(10)
            Me.listSupplementalSources.Name = "listSupplementalSources"
            Me.listSupplementalSources.Size = New System.Drawing.Size(207, 184)
            Me.listSupplementalSources.TabIndex = 59
            '
            'chkClientContactSupplemental
            '
            Me.chkClientContactSupplemental.AutoSize = True
            Me.chkClientContactSupplemental.Location = New System.Drawing.Point(25, 66)
            Me.chkClientContactSupplemental.Name = "chkClientContactSupplemental"
            Me.chkClientContactSupplemental.Size = New System.Drawing.Size(337, 17)
            Me.chkClientContactSupplemental.TabIndex = 58
            Me.chkClientContactSupplemental.Text = "Send supplemental invoice notification to one or more groups managers"
            Me.chkClientContactSupplemental.UseVisualStyleBackColor = True
            '
            'Label39
            '
            Me.Label39.AutoSize = True
            Me.Label39.Location = New System.Drawing.Point(22, 21)
            Me.Label39.Name = "Label39"
            Me.Label39.Size = New System.Drawing.Size(106, 13)
            Me.Label39.TabIndex = 57
            Me.Label39.Text = "Contact source"
            '
            'chkTestmode
            '
            Me.chkTestmode.Location = New System.Drawing.Point(16, 21)
            Me.chkTestmode.Name = "chkTestmode"
            Me.chkTestmode.Size = New System.Drawing.Size(494, 30)
            Me.chkTestmode.TabIndex = 50
            Me.chkTestmode.Text = "Testmode (Should remain checked until you have done a thourough test run)"
            Me.chkTestmode.UseVisualStyleBackColor = True
            '
            'ContactSourceSettingsForm
            '
            Me.AcceptButton = Me.btnSave
            Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.CancelButton = Me.btnCancel
            Me.ClientSize = New System.Drawing.Size(531, 528)
            Me.Controls.Add(Me.chkTestmode)
            Me.Controls.Add(Me.TabControl1)
            Me.Controls.Add(Me.btnCancel)
            Me.Controls.Add(Me.btnSave)
            Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
            Me.MaximizeBox = False
            Me.MinimizeBox = False
            Me.Name = "ContactSourceSettingsForm"
            Me.ShowIcon = False
            Me.ShowInTaskbar = False
            Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
            Me.Text = "Overdue settings"
            Me.TabControl1.ResumeLayout(False)
            Me.TabPage1.ResumeLayout(False)
            Me.TabPage1.PerformLayout()
            CType(Me.txtMinDemand, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.numPreventFlood, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.txtMinAmount, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.txtMaxOverdue, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.txtMinOverdue, System.ComponentModel.ISupportInitialize).EndInit()
            Me.TabPage2.ResumeLayout(False)
            Me.TabPage2.PerformLayout()
            Me.ResumeLayout(False)

        End Sub

        Friend WithEvents btnCancel As Button
        Friend WithEvents btnSave As Button
        Friend WithEvents TabControl1 As TabControl
        Friend WithEvents TabPage1 As TabPage
        Friend WithEvents TabPage2 As TabPage
        Friend WithEvents chkTestmode As CheckBox
        Friend WithEvents chkSendCCtoManager As CheckBox
        Friend WithEvents chkIncludeZK As CheckBox
        Friend WithEvents selContactSource As ComboBox
        Friend WithEvents txtMinDemand As NumericUpDown
        Friend WithEvents Label12 As Label
        Friend WithEvents numPreventFlood As NumericUpDown
        Friend WithEvents chkPreventFlood As CheckBox
        Friend WithEvents txtMinAmount As NumericUpDown
        Friend WithEvents chkOmitUnenforcable As CheckBox
        Friend WithEvents txtMaxOverdue As NumericUpDown
        Friend WithEvents selBankAccount As ComboBox
        Friend WithEvents chkCreateJob As CheckBox
        Friend WithEvents chkUseInternalOverdue As CheckBox
        Friend WithEvents txtMinOverdue As NumericUpDown
        Friend WithEvents selMode As ComboBox
        Friend WithEvents Label11 As Label
        Friend WithEvents Label15 As Label
        Friend WithEvents Label14 As Label
        Friend WithEvents Label13 As Label
        Friend WithEvents btnAddSupEmail As FontAwesome.Sharp.IconButton
        Friend WithEvents btnRemoveSupEmail As FontAwesome.Sharp.IconButton
        Friend WithEvents Label8 As Label
        Friend WithEvents Label7 As Label
        Friend WithEvents Label6 As Label
        Friend WithEvents listAllSources As ListBox
        Friend WithEvents listSupplementalSources As ListBox
        Friend WithEvents chkClientContactSupplemental As CheckBox
        Friend WithEvents Label39 As Label
        Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
        Friend WithEvents chkAddInterest As System.Windows.Forms.CheckBox
    End Class
End Namespace
