Namespace ConfigTool
    Partial Class MainForm
        Inherits System.Windows.Forms.Form

        'NOTE: The following procedure is required by the Windows Form Designer
        'It can be modified using the Windows Form Designer.  
        'Do not modify it using the code editor.
        <System.Diagnostics.DebuggerStepThrough()>
        Private Sub InitializeComponent()
            components = New ComponentModel.Container()
            Dim DataGridViewCellStyle45 As DataGridViewCellStyle = New DataGridViewCellStyle()
            Dim DataGridViewCellStyle46 As DataGridViewCellStyle = New DataGridViewCellStyle()
            Dim DataGridViewCellStyle47 As DataGridViewCellStyle = New DataGridViewCellStyle()
            Dim DataGridViewCellStyle48 As DataGridViewCellStyle = New DataGridViewCellStyle()
            Dim DataGridViewCellStyle2 As DataGridViewCellStyle = New DataGridViewCellStyle()
            Dim DataGridViewCellStyle3 As DataGridViewCellStyle = New DataGridViewCellStyle()
            Dim DataGridViewCellStyle4 As DataGridViewCellStyle = New DataGridViewCellStyle()
            Dim DataGridViewCellStyle5 As DataGridViewCellStyle = New DataGridViewCellStyle()
            Dim DataGridViewCellStyle6 As DataGridViewCellStyle = New DataGridViewCellStyle()
            Dim DataGridViewCellStyle1 As DataGridViewCellStyle = New DataGridViewCellStyle()
            Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(MainForm))
            TabControl = New TabControl()
            TabPage1 = New TabPage()
            panelSummary = New Panel()
            txtSumTotalCurrency = New Label()
            txtSumToPayCurrency = New Label()
            txtSumToPay = New Label()
            txtSumTotal = New Label()
            btnFilter = New FontAwesome.Sharp.IconButton()
            txtFilter = New TextBox()
            Label19 = New Label()
            numFilterOverdueTo = New NumericUpDown()
            numFilterOverdueFrom = New NumericUpDown()
            Label7 = New Label()
            dtFilterTo = New DateTimePicker()
            dtFilterFrom = New DateTimePicker()
            Label22 = New Label()
            cbNaleznosciFilter = New ComboBox()
            Label18 = New Label()
            Panel2 = New Panel()
            btnSettlementsExport = New FontAwesome.Sharp.IconButton()
            btnRefreshSettlements = New FontAwesome.Sharp.IconButton()
            btnSend = New SplitButton.SplitButton()
            cmsSend = New ContextMenuStrip(components)
            menuSendAll = New ToolStripMenuItem()
            menuSendSelectedOnly = New ToolStripMenuItem()
            menuSendSelectedEmail = New ToolStripMenuItem()
            menuSendSelectedSMS = New ToolStripMenuItem()
            lblNaleznosciCount = New Label()
            dgNaleznosci = New DataGridView()
            menuNaleznosci = New ContextMenuStrip(components)
            menuHistory = New ToolStripMenuItem()
            ToolStripSeparator4 = New ToolStripSeparator()
            menuSendSelected = New ToolStripMenuItem()
            menuSendEmail = New ToolStripMenuItem()
            menuSendSms = New ToolStripMenuItem()
            ToolStripSeparator2 = New ToolStripSeparator()
            menuListSettings = New ToolStripMenuItem()
            menuRefresh = New ToolStripMenuItem()
            TabPage3 = New TabPage()
            Panel3 = New Panel()
            btnHistoryExport = New FontAwesome.Sharp.IconButton()
            btnFlushHistory = New FontAwesome.Sharp.IconButton()
            btnHistoryRefresh = New FontAwesome.Sharp.IconButton()
            selHistoryFilter = New TextBox()
            Label9 = New Label()
            btnHistoryFilter = New Button()
            selHistoryType = New ComboBox()
            Label3 = New Label()
            datHistoryTo = New DateTimePicker()
            Label2 = New Label()
            datHistoryFrom = New DateTimePicker()
            Label21 = New Label()
            lblHistoryCount = New Label()
            dgHistoria = New DataGridView()
            colDataWys = New DataGridViewTextBoxColumn()
            colTyp = New DataGridViewTextBoxColumn()
            colStatus = New DataGridViewTextBoxColumn()
            colIDX = New DataGridViewTextBoxColumn()
            colDokumentNr = New DataGridViewTextBoxColumn()
            colKlientNazwa = New DataGridViewTextBoxColumn()
            colTermin = New DataGridViewTextBoxColumn()
            colOpoznienie = New DataGridViewTextBoxColumn()
            colWartosc2 = New DataGridViewTextBoxColumn()
            colWartoscPierwotna = New DataGridViewTextBoxColumn()
            TabPage2 = New TabPage()
            Panel4 = New Panel()
            btn_FlushLog = New FontAwesome.Sharp.IconButton()
            btnGetLog = New FontAwesome.Sharp.IconButton()
            txtLogFile = New TextBox()
            MenuStrip1 = New MenuStrip()
            ProfileToolStripMenuItem = New ToolStripMenuItem()
            NowyToolStripMenuItem = New ToolStripMenuItem()
            ImportToolStripMenuItem = New ToolStripMenuItem()
            ToolStripSeparator1 = New ToolStripSeparator()
            ToolStripMenuItem1 = New ToolStripMenuItem()
            MigrujToolStripMenuItem = New ToolStripMenuItem()
            GeneralSettingsMenuItem = New ToolStripMenuItem()
            InstrukcjaProgramuToolStripMenuItem = New ToolStripMenuItem()
            EmailSettingsMenuItem = New ToolStripMenuItem()
            SMSSettingsMenuItem = New ToolStripMenuItem()
            EnglishToolStripMenuItem = New ToolStripMenuItem()
            WebbrowserToolStripMenuItem5 = New ToolStripMenuItem()
            InformacjeProgramuToolStripMenuItem = New ToolStripMenuItem()
            OProgramieToolStripMenuItem = New ToolStripMenuItem()
            SprawdzackualizacjeToolStripMenuItem = New ToolStripMenuItem()
            ToolStripSeparator3 = New ToolStripSeparator()
            AktualizacjaMenuItem = New ToolStripMenuItem()
            ZapiszObecnyProgramToolStripMenuItem = New ToolStripMenuItem()
            AboutToolStripMenuItem = New ToolStripMenuItem()
            lblProfile = New Label()
            bgSendNow = New System.ComponentModel.BackgroundWorker()
            bgSendSelected = New System.ComponentModel.BackgroundWorker()
            Panel5 = New Panel()
            Lbl_SHOW_Error_Message = New Label()
            Label23 = New Label()
            PictureBox2 = New PictureBox()
            bgGetSMSStatus = New System.ComponentModel.BackgroundWorker()
            BW_Get_Cities_Countries = New System.ComponentModel.BackgroundWorker()
            LicenseInfo_Timer = New Timer(components)
            ToolTipInfo = New ToolTip(components)
            Checked = New DataGridViewCheckBoxColumn()
            colId = New DataGridViewTextBoxColumn()
            colDataWystawienia = New DataGridViewTextBoxColumn()
            colTerminPlatnosci = New DataGridViewTextBoxColumn()
            colNumer = New DataGridViewTextBoxColumn()
            colKlient = New DataGridViewTextBoxColumn()
            colEmail = New DataGridViewTextBoxColumn()
            colTelefon = New DataGridViewTextBoxColumn()
            colSpoznienie = New DataGridViewTextBoxColumn()
            colDopuszczalne = New DataGridViewTextBoxColumn()
            colDoSplaty = New DataGridViewTextBoxColumn()
            colWartosc = New DataGridViewTextBoxColumn()
            colDoSplatyWaluta = New DataGridViewTextBoxColumn()
            colWartoscWaluta = New DataGridViewTextBoxColumn()
            colOdsetki = New DataGridViewTextBoxColumn()
            colWaluta = New DataGridViewTextBoxColumn()
            colOstatnieEmail = New DataGridViewTextBoxColumn()
            colOstatniSMS = New DataGridViewTextBoxColumn()
            TabControl.SuspendLayout()
            TabPage1.SuspendLayout()
            panelSummary.SuspendLayout()
            CType(numFilterOverdueTo, ComponentModel.ISupportInitialize).BeginInit()
            CType(numFilterOverdueFrom, ComponentModel.ISupportInitialize).BeginInit()
            Panel2.SuspendLayout()
            cmsSend.SuspendLayout()
            CType(dgNaleznosci, ComponentModel.ISupportInitialize).BeginInit()
            menuNaleznosci.SuspendLayout()
            TabPage3.SuspendLayout()
            Panel3.SuspendLayout()
            CType(dgHistoria, ComponentModel.ISupportInitialize).BeginInit()
            TabPage2.SuspendLayout()
            Panel4.SuspendLayout()
            MenuStrip1.SuspendLayout()
            Panel5.SuspendLayout()
            CType(PictureBox2, ComponentModel.ISupportInitialize).BeginInit()
            SuspendLayout()
            ' 
            ' TabControl
            ' 
            TabControl.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
            TabControl.Controls.Add(TabPage1)
            TabControl.Controls.Add(TabPage3)
            TabControl.Controls.Add(TabPage2)
            TabControl.ItemSize = New Size(60, 30)
            TabControl.Location = New Point(12, 112)
            TabControl.Name = "TabControl"
            TabControl.Padding = New Point(12, 3)
            TabControl.SelectedIndex = 0
            TabControl.Size = New Size(929, 557)
            TabControl.TabIndex = 0
            ' 
            ' TabPage1
            ' 
            TabPage1.Controls.Add(panelSummary)
            TabPage1.Controls.Add(btnFilter)
            TabPage1.Controls.Add(txtFilter)
            TabPage1.Controls.Add(Label19)
            TabPage1.Controls.Add(numFilterOverdueTo)
            TabPage1.Controls.Add(numFilterOverdueFrom)
            TabPage1.Controls.Add(Label7)
            TabPage1.Controls.Add(dtFilterTo)
            TabPage1.Controls.Add(dtFilterFrom)
            TabPage1.Controls.Add(Label22)
            TabPage1.Controls.Add(cbNaleznosciFilter)
            TabPage1.Controls.Add(Label18)
            TabPage1.Controls.Add(Panel2)
            TabPage1.Controls.Add(lblNaleznosciCount)
            TabPage1.Controls.Add(dgNaleznosci)
            TabPage1.Location = New Point(4, 34)
            TabPage1.Name = "TabPage1"
            TabPage1.Padding = New Padding(3)
            TabPage1.Size = New Size(921, 519)
            TabPage1.TabIndex = 4
            TabPage1.Text = "TabPage4"
            TabPage1.UseVisualStyleBackColor = True
            ' 
            ' panelSummary
            ' 
            panelSummary.Anchor = AnchorStyles.Left Or AnchorStyles.Right
            panelSummary.AutoScroll = True
            panelSummary.BackColor = SystemColors.AppWorkspace
            panelSummary.Controls.Add(txtSumTotalCurrency)
            panelSummary.Controls.Add(txtSumToPayCurrency)
            panelSummary.Controls.Add(txtSumToPay)
            panelSummary.Controls.Add(txtSumTotal)
            panelSummary.Location = New Point(6, 438)
            panelSummary.Name = "panelSummary"
            panelSummary.Size = New Size(909, 22)
            panelSummary.TabIndex = 26
            ' 
            ' txtSumTotalCurrency
            ' 
            txtSumTotalCurrency.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
            txtSumTotalCurrency.AutoEllipsis = True
            txtSumTotalCurrency.BackColor = SystemColors.Control
            txtSumTotalCurrency.FlatStyle = FlatStyle.Flat
            txtSumTotalCurrency.Location = New Point(823, 2)
            txtSumTotalCurrency.Name = "txtSumTotalCurrency"
            txtSumTotalCurrency.Size = New Size(78, 18)
            txtSumTotalCurrency.TabIndex = 32
            txtSumTotalCurrency.Text = "___"
            txtSumTotalCurrency.TextAlign = ContentAlignment.MiddleRight
            ToolTipInfo.SetToolTip(txtSumTotalCurrency, "Miesiące")
            ' 
            ' txtSumToPayCurrency
            ' 
            txtSumToPayCurrency.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
            txtSumToPayCurrency.AutoEllipsis = True
            txtSumToPayCurrency.BackColor = SystemColors.Control
            txtSumToPayCurrency.FlatStyle = FlatStyle.Flat
            txtSumToPayCurrency.Location = New Point(744, 2)
            txtSumToPayCurrency.Name = "txtSumToPayCurrency"
            txtSumToPayCurrency.Size = New Size(78, 18)
            txtSumToPayCurrency.TabIndex = 31
            txtSumToPayCurrency.Text = "___"
            txtSumToPayCurrency.TextAlign = ContentAlignment.MiddleRight
            ToolTipInfo.SetToolTip(txtSumToPayCurrency, "Miesiące")
            ' 
            ' txtSumToPay
            ' 
            txtSumToPay.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
            txtSumToPay.AutoEllipsis = True
            txtSumToPay.BackColor = SystemColors.Control
            txtSumToPay.FlatStyle = FlatStyle.Flat
            txtSumToPay.Location = New Point(586, 2)
            txtSumToPay.Name = "txtSumToPay"
            txtSumToPay.Size = New Size(78, 18)
            txtSumToPay.TabIndex = 30
            txtSumToPay.Text = "___"
            txtSumToPay.TextAlign = ContentAlignment.MiddleRight
            ToolTipInfo.SetToolTip(txtSumToPay, "Miesiące")
            ' 
            ' txtSumTotal
            ' 
            txtSumTotal.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
            txtSumTotal.AutoEllipsis = True
            txtSumTotal.BackColor = SystemColors.Control
            txtSumTotal.FlatStyle = FlatStyle.Flat
            txtSumTotal.Location = New Point(665, 2)
            txtSumTotal.Name = "txtSumTotal"
            txtSumTotal.Size = New Size(78, 18)
            txtSumTotal.TabIndex = 29
            txtSumTotal.Text = "___"
            txtSumTotal.TextAlign = ContentAlignment.MiddleRight
            ToolTipInfo.SetToolTip(txtSumTotal, "Miesiące")
            ' 
            ' btnFilter
            ' 
            btnFilter.IconChar = FontAwesome.Sharp.IconChar.Filter
            btnFilter.IconColor = Color.Black
            btnFilter.IconFont = FontAwesome.Sharp.IconFont.Auto
            btnFilter.IconSize = 32
            btnFilter.ImageAlign = ContentAlignment.BottomCenter
            btnFilter.Location = New Point(488, 7)
            btnFilter.Name = "btnFilter"
            btnFilter.Size = New Size(48, 48)
            btnFilter.TabIndex = 24
            btnFilter.TextImageRelation = TextImageRelation.ImageBeforeText
            ToolTipInfo.SetToolTip(btnFilter, "Wyszukuj licencje z dowolnego miejsca")
            btnFilter.UseVisualStyleBackColor = True
            ' 
            ' txtFilter
            ' 
            txtFilter.Location = New Point(130, 34)
            txtFilter.Name = "txtFilter"
            txtFilter.Size = New Size(352, 20)
            txtFilter.TabIndex = 5
            ' 
            ' Label19
            ' 
            Label19.AutoSize = True
            Label19.Location = New Point(6, 37)
            Label19.Name = "Label19"
            Label19.Size = New Size(118, 13)
            Label19.TabIndex = 23
            Label19.Text = "Waluta zakupu licencji"
            ' 
            ' numFilterOverdueTo
            ' 
            numFilterOverdueTo.Location = New Point(441, 8)
            numFilterOverdueTo.Maximum = New Decimal(New Integer() {10000000, 0, 0, 0})
            numFilterOverdueTo.Name = "numFilterOverdueTo"
            numFilterOverdueTo.Size = New Size(41, 20)
            numFilterOverdueTo.TabIndex = 4
            numFilterOverdueTo.TextAlign = HorizontalAlignment.Center
            numFilterOverdueTo.Value = New Decimal(New Integer() {999, 0, 0, 0})
            ' 
            ' numFilterOverdueFrom
            ' 
            numFilterOverdueFrom.Location = New Point(376, 8)
            numFilterOverdueFrom.Minimum = New Decimal(New Integer() {999, 0, 0, Integer.MinValue})
            numFilterOverdueFrom.Name = "numFilterOverdueFrom"
            numFilterOverdueFrom.Size = New Size(41, 20)
            numFilterOverdueFrom.TabIndex = 3
            numFilterOverdueFrom.TextAlign = HorizontalAlignment.Center
            numFilterOverdueFrom.Value = New Decimal(New Integer() {999, 0, 0, Integer.MinValue})
            ' 
            ' Label7
            ' 
            Label7.AutoSize = True
            Label7.Location = New Point(302, 11)
            Label7.Name = "Label7"
            Label7.Size = New Size(137, 13)
            Label7.TabIndex = 20
            Label7.Text = "Cena bez vat + miech Vat"
            ' 
            ' dtFilterTo
            ' 
            dtFilterTo.CustomFormat = "dd/MM/yyyy"
            dtFilterTo.Format = DateTimePickerFormat.Custom
            dtFilterTo.Location = New Point(199, 8)
            dtFilterTo.Name = "dtFilterTo"
            dtFilterTo.Size = New Size(93, 20)
            dtFilterTo.TabIndex = 2
            dtFilterTo.Value = New Date(2021, 11, 12, 0, 0, 0, 0)
            ' 
            ' dtFilterFrom
            ' 
            dtFilterFrom.CustomFormat = "dd/MM/yyyy"
            dtFilterFrom.Format = DateTimePickerFormat.Custom
            dtFilterFrom.Location = New Point(88, 8)
            dtFilterFrom.Name = "dtFilterFrom"
            dtFilterFrom.Size = New Size(93, 20)
            dtFilterFrom.TabIndex = 1
            dtFilterFrom.Value = New Date(2021, 11, 12, 0, 0, 0, 0)
            ' 
            ' Label22
            ' 
            Label22.AutoSize = True
            Label22.Location = New Point(6, 11)
            Label22.Name = "Label22"
            Label22.Size = New Size(194, 13)
            Label22.TabIndex = 17
            Label22.Text = "Zakres dat w grid: pozyskania/wygaśnięcia"
            ' 
            ' cbNaleznosciFilter
            ' 
            cbNaleznosciFilter.Anchor = AnchorStyles.Top Or AnchorStyles.Right
            cbNaleznosciFilter.DropDownStyle = ComboBoxStyle.DropDownList
            cbNaleznosciFilter.FormattingEnabled = True
            cbNaleznosciFilter.Items.AddRange(New Object() {"No Filter", "Officially Free Environments", "Physically Complete Environments", "Paid Environment"})
            cbNaleznosciFilter.Location = New Point(721, 33)
            cbNaleznosciFilter.Name = "cbNaleznosciFilter"
            cbNaleznosciFilter.Size = New Size(194, 21)
            cbNaleznosciFilter.TabIndex = 7
            ' 
            ' Label18
            ' 
            Label18.Anchor = AnchorStyles.Top Or AnchorStyles.Right
            Label18.AutoSize = True
            Label18.Location = New Point(718, 11)
            Label18.Name = "Label18"
            Label18.Size = New Size(108, 13)
            Label18.TabIndex = 15
            Label18.Text = "Filtr selecji licencji:"
            ' 
            ' Panel2
            ' 
            Panel2.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
            Panel2.Controls.Add(btnSettlementsExport)
            Panel2.Controls.Add(btnRefreshSettlements)
            Panel2.Controls.Add(btnSend)
            Panel2.Location = New Point(6, 467)
            Panel2.Name = "Panel2"
            Panel2.Size = New Size(649, 46)
            Panel2.TabIndex = 14
            ' 
            ' btnSettlementsExport
            ' 
            btnSettlementsExport.IconChar = FontAwesome.Sharp.IconChar.FileExcel
            btnSettlementsExport.IconColor = Color.Black
            btnSettlementsExport.IconFont = FontAwesome.Sharp.IconFont.Auto
            btnSettlementsExport.IconSize = 24
            btnSettlementsExport.ImageAlign = ContentAlignment.BottomCenter
            btnSettlementsExport.Location = New Point(139, 5)
            btnSettlementsExport.Name = "btnSettlementsExport"
            btnSettlementsExport.Size = New Size(36, 36)
            btnSettlementsExport.TabIndex = 15
            btnSettlementsExport.TextImageRelation = TextImageRelation.ImageBeforeText
            ToolTipInfo.SetToolTip(btnSettlementsExport, "Aktualizuj wybrane dane Env")
            btnSettlementsExport.UseVisualStyleBackColor = True
            ' 
            ' btnRefreshSettlements
            ' 
            btnRefreshSettlements.IconChar = FontAwesome.Sharp.IconChar.RotateRight
            btnRefreshSettlements.IconColor = Color.Black
            btnRefreshSettlements.IconFont = FontAwesome.Sharp.IconFont.Auto
            btnRefreshSettlements.IconSize = 32
            btnRefreshSettlements.ImageAlign = ContentAlignment.TopCenter
            btnRefreshSettlements.Location = New Point(180, 5)
            btnRefreshSettlements.Name = "btnRefreshSettlements"
            btnRefreshSettlements.Size = New Size(36, 36)
            btnRefreshSettlements.TabIndex = 16
            btnRefreshSettlements.TextImageRelation = TextImageRelation.ImageBeforeText
            ToolTipInfo.SetToolTip(btnRefreshSettlements, "Anuluj aktualizację")
            btnRefreshSettlements.UseVisualStyleBackColor = True
            ' 
            ' btnSend
            ' 
            btnSend.Anchor = AnchorStyles.None
            btnSend.ClickedImage = "clicked_BT_KOPIUJ"
            btnSend.ContextMenuStrip = cmsSend
            btnSend.DisabledImage = "disable_BT_Edit_Download"
            btnSend.FocusedImage = "focused_BT_Edit_Download"
            btnSend.HoverImage = "hover_BT_Edit_Download"
            btnSend.ImageAlign = ContentAlignment.MiddleRight
            btnSend.ImageKey = "normal_BT_Edit_Download"
            btnSend.Location = New Point(0, 5)
            btnSend.Name = "btnSend"
            btnSend.NormalImage = "normal_BT_Edit_Download"
            btnSend.Size = New Size(134, 36)
            btnSend.TabIndex = 9
            btnSend.Text = "Akcje"
            btnSend.TextAlign = ContentAlignment.MiddleLeft
            btnSend.UseVisualStyleBackColor = True
            ' 
            ' cmsSend
            ' 
            cmsSend.ImageScalingSize = New Size(20, 20)
            cmsSend.Items.AddRange(New ToolStripItem() {menuSendAll, menuSendSelectedOnly, menuSendSelectedEmail, menuSendSelectedSMS})
            cmsSend.Name = "cmsSend"
            cmsSend.Size = New Size(243, 92)
            ' 
            ' menuSendAll
            ' 
            menuSendAll.Name = "menuSendAll"
            menuSendAll.Size = New Size(242, 22)
            menuSendAll.Text = "Zapisz Zmiany"
            ' 
            ' menuSendSelectedOnly
            ' 
            menuSendSelectedOnly.Name = "menuSendSelectedOnly"
            menuSendSelectedOnly.Size = New Size(242, 22)
            menuSendSelectedOnly.Text = "Kopiuj"
            ' 
            ' menuSendSelectedEmail
            ' 
            menuSendSelectedEmail.Name = "menuSendSelectedEmail"
            menuSendSelectedEmail.Size = New Size(242, 22)
            menuSendSelectedEmail.Text = "Zapytaj o dodatkowe informacje"
            ' 
            ' menuSendSelectedSMS
            ' 
            menuSendSelectedSMS.Name = "menuSendSelectedSMS"
            menuSendSelectedSMS.Size = New Size(242, 22)
            menuSendSelectedSMS.Text = "Powiadomienia"
            ' 
            ' lblNaleznosciCount
            ' 
            lblNaleznosciCount.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
            lblNaleznosciCount.Font = New Font("Segoe UI", 12F, FontStyle.Bold, GraphicsUnit.Point, CByte(238))
            lblNaleznosciCount.Location = New Point(815, 479)
            lblNaleznosciCount.Name = "lblNaleznosciCount"
            lblNaleznosciCount.Size = New Size(100, 20)
            lblNaleznosciCount.TabIndex = 9
            lblNaleznosciCount.Text = "Status"
            lblNaleznosciCount.TextAlign = ContentAlignment.MiddleRight
            ' 
            ' dgNaleznosci
            ' 
            dgNaleznosci.AllowUserToAddRows = False
            dgNaleznosci.AllowUserToDeleteRows = False
            dgNaleznosci.AllowUserToOrderColumns = True
            dgNaleznosci.AllowUserToResizeRows = False
            dgNaleznosci.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
            dgNaleznosci.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
            dgNaleznosci.BorderStyle = BorderStyle.None
            DataGridViewCellStyle45.Alignment = DataGridViewContentAlignment.MiddleLeft
            DataGridViewCellStyle45.BackColor = SystemColors.Control
            DataGridViewCellStyle45.Font = New Font("Segoe UI", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(238))
            DataGridViewCellStyle45.ForeColor = SystemColors.WindowText
            DataGridViewCellStyle45.SelectionBackColor = SystemColors.Highlight
            DataGridViewCellStyle45.SelectionForeColor = SystemColors.HighlightText
            DataGridViewCellStyle45.WrapMode = DataGridViewTriState.True
            dgNaleznosci.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle45
            dgNaleznosci.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
            dgNaleznosci.Columns.AddRange(New DataGridViewColumn() {Checked, colId, colDataWystawienia, colTerminPlatnosci, colNumer, colKlient, colEmail, colTelefon, colSpoznienie, colDopuszczalne, colDoSplaty, colWartosc, colDoSplatyWaluta, colWartoscWaluta, colOdsetki, colWaluta, colOstatnieEmail, colOstatniSMS})
            DataGridViewCellStyle46.Alignment = DataGridViewContentAlignment.MiddleLeft
            DataGridViewCellStyle46.BackColor = SystemColors.Window
            DataGridViewCellStyle46.Font = New Font("Segoe UI", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(238))
            DataGridViewCellStyle46.ForeColor = SystemColors.ControlText
            DataGridViewCellStyle46.SelectionBackColor = SystemColors.Highlight
            DataGridViewCellStyle46.SelectionForeColor = SystemColors.HighlightText
            DataGridViewCellStyle46.WrapMode = DataGridViewTriState.False
            dgNaleznosci.DefaultCellStyle = DataGridViewCellStyle46
            dgNaleznosci.Location = New Point(6, 61)
            dgNaleznosci.Name = "dgNaleznosci"
            DataGridViewCellStyle47.Alignment = DataGridViewContentAlignment.MiddleLeft
            DataGridViewCellStyle47.BackColor = SystemColors.Control
            DataGridViewCellStyle47.Font = New Font("Segoe UI", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(238))
            DataGridViewCellStyle47.ForeColor = SystemColors.WindowText
            DataGridViewCellStyle47.SelectionBackColor = SystemColors.Highlight
            DataGridViewCellStyle47.SelectionForeColor = SystemColors.HighlightText
            DataGridViewCellStyle47.WrapMode = DataGridViewTriState.True
            dgNaleznosci.RowHeadersDefaultCellStyle = DataGridViewCellStyle47
            dgNaleznosci.RowHeadersVisible = False
            dgNaleznosci.RowTemplate.ContextMenuStrip = menuNaleznosci
            dgNaleznosci.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            dgNaleznosci.Size = New Size(909, 377)
            dgNaleznosci.StandardTab = True
            dgNaleznosci.TabIndex = 8
            ' 
            ' menuNaleznosci
            ' 
            menuNaleznosci.ImageScalingSize = New Size(20, 20)
            menuNaleznosci.Items.AddRange(New ToolStripItem() {menuHistory, ToolStripSeparator4, menuSendSelected, menuSendEmail, menuSendSms, ToolStripSeparator2, menuListSettings, menuRefresh})
            menuNaleznosci.Name = "menuNaleznosci"
            menuNaleznosci.Size = New Size(243, 148)
            ' 
            ' menuHistory
            ' 
            menuHistory.Font = New Font("Segoe UI", 9F, FontStyle.Bold, GraphicsUnit.Point, CByte(238))
            menuHistory.Name = "menuHistory"
            menuHistory.Size = New Size(242, 22)
            menuHistory.Text = "___"
            ' 
            ' ToolStripSeparator4
            ' 
            ToolStripSeparator4.Name = "ToolStripSeparator4"
            ToolStripSeparator4.Size = New Size(239, 6)
            ' 
            ' menuSendSelected
            ' 
            menuSendSelected.Name = "menuSendSelected"
            menuSendSelected.Size = New Size(242, 22)
            menuSendSelected.Text = "Kopiuj"
            ' 
            ' menuSendEmail
            ' 
            menuSendEmail.Name = "menuSendEmail"
            menuSendEmail.Size = New Size(242, 22)
            menuSendEmail.Text = "Zapytaj o dodatkowe informacje"
            ' 
            ' menuSendSms
            ' 
            menuSendSms.Name = "menuSendSms"
            menuSendSms.Size = New Size(242, 22)
            menuSendSms.Text = "Powiadomienia"
            ' 
            ' ToolStripSeparator2
            ' 
            ToolStripSeparator2.Name = "ToolStripSeparator2"
            ToolStripSeparator2.Size = New Size(239, 6)
            ' 
            ' menuListSettings
            ' 
            menuListSettings.Name = "menuListSettings"
            menuListSettings.Size = New Size(242, 22)
            menuListSettings.Text = "Edycja środowiska"
            ' 
            ' menuRefresh
            ' 
            menuRefresh.Name = "menuRefresh"
            menuRefresh.Size = New Size(242, 22)
            menuRefresh.Text = "Status"
            ' 
            ' TabPage3
            ' 
            TabPage3.Controls.Add(Panel3)
            TabPage3.Controls.Add(selHistoryFilter)
            TabPage3.Controls.Add(Label9)
            TabPage3.Controls.Add(btnHistoryFilter)
            TabPage3.Controls.Add(selHistoryType)
            TabPage3.Controls.Add(Label3)
            TabPage3.Controls.Add(datHistoryTo)
            TabPage3.Controls.Add(Label2)
            TabPage3.Controls.Add(datHistoryFrom)
            TabPage3.Controls.Add(Label21)
            TabPage3.Controls.Add(lblHistoryCount)
            TabPage3.Controls.Add(dgHistoria)
            TabPage3.Location = New Point(4, 34)
            TabPage3.Name = "TabPage3"
            TabPage3.Size = New Size(921, 519)
            TabPage3.TabIndex = 5
            TabPage3.Text = "TabPage3"
            TabPage3.UseVisualStyleBackColor = True
            ' 
            ' Panel3
            ' 
            Panel3.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
            Panel3.Controls.Add(btnHistoryExport)
            Panel3.Controls.Add(btnFlushHistory)
            Panel3.Controls.Add(btnHistoryRefresh)
            Panel3.Location = New Point(6, 467)
            Panel3.Name = "Panel3"
            Panel3.Size = New Size(649, 46)
            Panel3.TabIndex = 22
            ' 
            ' btnHistoryExport
            ' 
            btnHistoryExport.IconChar = FontAwesome.Sharp.IconChar.FileExcel
            btnHistoryExport.IconColor = Color.Black
            btnHistoryExport.IconFont = FontAwesome.Sharp.IconFont.Auto
            btnHistoryExport.IconSize = 24
            btnHistoryExport.ImageAlign = ContentAlignment.BottomCenter
            btnHistoryExport.Location = New Point(0, 5)
            btnHistoryExport.Name = "btnHistoryExport"
            btnHistoryExport.Size = New Size(36, 36)
            btnHistoryExport.TabIndex = 13
            btnHistoryExport.TextImageRelation = TextImageRelation.ImageBeforeText
            ToolTipInfo.SetToolTip(btnHistoryExport, "Pokaż informacje o licencji")
            btnHistoryExport.UseVisualStyleBackColor = True
            ' 
            ' btnFlushHistory
            ' 
            btnFlushHistory.IconChar = FontAwesome.Sharp.IconChar.TrashCan
            btnFlushHistory.IconColor = Color.Black
            btnFlushHistory.IconFont = FontAwesome.Sharp.IconFont.Auto
            btnFlushHistory.IconSize = 26
            btnFlushHistory.ImageAlign = ContentAlignment.BottomCenter
            btnFlushHistory.Location = New Point(42, 5)
            btnFlushHistory.Name = "btnFlushHistory"
            btnFlushHistory.Size = New Size(36, 36)
            btnFlushHistory.TabIndex = 14
            btnFlushHistory.TextImageRelation = TextImageRelation.ImageBeforeText
            ToolTipInfo.SetToolTip(btnFlushHistory, "Anuluj aktualizację")
            btnFlushHistory.UseVisualStyleBackColor = True
            ' 
            ' btnHistoryRefresh
            ' 
            btnHistoryRefresh.IconChar = FontAwesome.Sharp.IconChar.RotateRight
            btnHistoryRefresh.IconColor = Color.Black
            btnHistoryRefresh.IconFont = FontAwesome.Sharp.IconFont.Auto
            btnHistoryRefresh.IconSize = 32
            btnHistoryRefresh.ImageAlign = ContentAlignment.TopCenter
            btnHistoryRefresh.Location = New Point(84, 5)
            btnHistoryRefresh.Name = "btnHistoryRefresh"
            btnHistoryRefresh.Size = New Size(36, 36)
            btnHistoryRefresh.TabIndex = 15
            btnHistoryRefresh.TextImageRelation = TextImageRelation.ImageBeforeText
            ToolTipInfo.SetToolTip(btnHistoryRefresh, "Anuluj aktualizację")
            btnHistoryRefresh.UseVisualStyleBackColor = True
            ' 
            ' selHistoryFilter
            ' 
            selHistoryFilter.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
            selHistoryFilter.Location = New Point(639, 5)
            selHistoryFilter.Name = "selHistoryFilter"
            selHistoryFilter.Size = New Size(212, 20)
            selHistoryFilter.TabIndex = 20
            ' 
            ' Label9
            ' 
            Label9.AutoSize = True
            Label9.Location = New Point(515, 9)
            Label9.Name = "Label9"
            Label9.Size = New Size(118, 13)
            Label9.TabIndex = 21
            Label9.Text = "Waluta zakupu licencji"
            ' 
            ' btnHistoryFilter
            ' 
            btnHistoryFilter.Anchor = AnchorStyles.Top Or AnchorStyles.Right
            btnHistoryFilter.Location = New Point(857, 4)
            btnHistoryFilter.Name = "btnHistoryFilter"
            btnHistoryFilter.Size = New Size(55, 23)
            btnHistoryFilter.TabIndex = 21
            btnHistoryFilter.Text = "Filtruj"
            btnHistoryFilter.UseVisualStyleBackColor = True
            ' 
            ' selHistoryType
            ' 
            selHistoryType.DropDownStyle = ComboBoxStyle.DropDownList
            selHistoryType.FormattingEnabled = True
            selHistoryType.Items.AddRange(New Object() {"RODZAJ", "Enterprise", "Custom"})
            selHistoryType.Location = New Point(381, 5)
            selHistoryType.Name = "selHistoryType"
            selHistoryType.Size = New Size(121, 21)
            selHistoryType.TabIndex = 19
            ' 
            ' Label3
            ' 
            Label3.AutoSize = True
            Label3.Location = New Point(350, 9)
            Label3.Name = "Label3"
            Label3.Size = New Size(28, 13)
            Label3.TabIndex = 18
            Label3.Text = "Filtr"
            ' 
            ' datHistoryTo
            ' 
            datHistoryTo.CustomFormat = "dd/MM/yyyy"
            datHistoryTo.Format = DateTimePickerFormat.Custom
            datHistoryTo.Location = New Point(202, 5)
            datHistoryTo.Name = "datHistoryTo"
            datHistoryTo.Size = New Size(139, 20)
            datHistoryTo.TabIndex = 17
            ' 
            ' Label2
            ' 
            Label2.AutoSize = True
            Label2.Location = New Point(178, 9)
            Label2.Name = "Label2"
            Label2.Size = New Size(19, 13)
            Label2.TabIndex = 16
            Label2.Text = "Do:"
            ' 
            ' datHistoryFrom
            ' 
            datHistoryFrom.CustomFormat = "dd/MM/yyyy"
            datHistoryFrom.Format = DateTimePickerFormat.Custom
            datHistoryFrom.Location = New Point(33, 5)
            datHistoryFrom.Name = "datHistoryFrom"
            datHistoryFrom.Size = New Size(139, 20)
            datHistoryFrom.TabIndex = 15
            ' 
            ' Label21
            ' 
            Label21.AutoSize = True
            Label21.Location = New Point(8, 9)
            Label21.Name = "Label21"
            Label21.Size = New Size(21, 13)
            Label21.TabIndex = 14
            Label21.Text = "Od:"
            ' 
            ' lblHistoryCount
            ' 
            lblHistoryCount.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
            lblHistoryCount.Font = New Font("Segoe UI", 12F, FontStyle.Bold, GraphicsUnit.Point, CByte(238))
            lblHistoryCount.Location = New Point(812, 483)
            lblHistoryCount.Name = "lblHistoryCount"
            lblHistoryCount.Size = New Size(100, 20)
            lblHistoryCount.TabIndex = 11
            lblHistoryCount.Text = "Status"
            lblHistoryCount.TextAlign = ContentAlignment.MiddleRight
            ' 
            ' dgHistoria
            ' 
            dgHistoria.AllowUserToAddRows = False
            dgHistoria.AllowUserToDeleteRows = False
            dgHistoria.AllowUserToResizeRows = False
            dgHistoria.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
            dgHistoria.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
            dgHistoria.BorderStyle = BorderStyle.None
            DataGridViewCellStyle48.Alignment = DataGridViewContentAlignment.MiddleLeft
            DataGridViewCellStyle48.BackColor = SystemColors.Control
            DataGridViewCellStyle48.Font = New Font("Segoe UI", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(238))
            DataGridViewCellStyle48.ForeColor = SystemColors.WindowText
            DataGridViewCellStyle48.SelectionBackColor = SystemColors.Highlight
            DataGridViewCellStyle48.SelectionForeColor = SystemColors.HighlightText
            DataGridViewCellStyle48.WrapMode = DataGridViewTriState.True
            dgHistoria.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle48
            dgHistoria.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
            dgHistoria.Columns.AddRange(New DataGridViewColumn() {colDataWys, colTyp, colStatus, colIDX, colDokumentNr, colKlientNazwa, colTermin, colOpoznienie, colWartosc2, colWartoscPierwotna})
            DataGridViewCellStyle2.Alignment = DataGridViewContentAlignment.MiddleLeft
            DataGridViewCellStyle2.BackColor = SystemColors.Window
            DataGridViewCellStyle2.Font = New Font("Segoe UI", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(238))
            DataGridViewCellStyle2.ForeColor = SystemColors.ControlText
            DataGridViewCellStyle2.SelectionBackColor = SystemColors.Highlight
            DataGridViewCellStyle2.SelectionForeColor = SystemColors.HighlightText
            DataGridViewCellStyle2.WrapMode = DataGridViewTriState.False
            dgHistoria.DefaultCellStyle = DataGridViewCellStyle2
            dgHistoria.Location = New Point(6, 31)
            dgHistoria.Name = "dgHistoria"
            dgHistoria.ReadOnly = True
            DataGridViewCellStyle3.Alignment = DataGridViewContentAlignment.MiddleLeft
            DataGridViewCellStyle3.BackColor = SystemColors.Control
            DataGridViewCellStyle3.Font = New Font("Segoe UI", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(238))
            DataGridViewCellStyle3.ForeColor = SystemColors.WindowText
            DataGridViewCellStyle3.SelectionBackColor = SystemColors.Highlight
            DataGridViewCellStyle3.SelectionForeColor = SystemColors.HighlightText
            DataGridViewCellStyle3.WrapMode = DataGridViewTriState.True
            dgHistoria.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
            dgHistoria.RowHeadersVisible = False
            dgHistoria.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            dgHistoria.Size = New Size(909, 430)
            dgHistoria.StandardTab = True
            dgHistoria.TabIndex = 0
            ' 
            ' colDataWys
            ' 
            colDataWys.DataPropertyName = "Liczba_Dni_Pozostala_Env3"
            colDataWys.HeaderText = "Liczba_Dni_Pozostala_Env3"
            colDataWys.Name = "colDataWys"
            colDataWys.ReadOnly = True
            ' 
            ' colTyp
            ' 
            colTyp.DataPropertyName = "Numer_Licencji"
            colTyp.HeaderText = "Numer_Licencji"
            colTyp.Name = "colTyp"
            colTyp.ReadOnly = True
            ' 
            ' colStatus
            ' 
            colStatus.DataPropertyName = "Data_Pozyskania"
            colStatus.HeaderText = "Data_Pozyskania"
            colStatus.Name = "colStatus"
            colStatus.ReadOnly = True
            ' 
            ' colIDX
            ' 
            colIDX.DataPropertyName = "Data_Wygasnia"
            colIDX.HeaderText = "Data_Wygasnia"
            colIDX.Name = "colIDX"
            colIDX.ReadOnly = True
            colIDX.Visible = False
            ' 
            ' colDokumentNr
            ' 
            colDokumentNr.DataPropertyName = "AppVer"
            colDokumentNr.HeaderText = "AppVer"
            colDokumentNr.Name = "colDokumentNr"
            colDokumentNr.ReadOnly = True
            ' 
            ' colKlientNazwa
            ' 
            colKlientNazwa.DataPropertyName = "Id_Env"
            colKlientNazwa.HeaderText = "Id_Env"
            colKlientNazwa.Name = "colKlientNazwa"
            colKlientNazwa.ReadOnly = True
            ' 
            ' colTermin
            ' 
            colTermin.DataPropertyName = "Vat_Suma"
            colTermin.HeaderText = "Vat_Suma"
            colTermin.Name = "colTermin"
            colTermin.ReadOnly = True
            ' 
            ' colOpoznienie
            ' 
            colOpoznienie.DataPropertyName = "Cena_Bez_Vat"
            colOpoznienie.HeaderText = "Cena_Bez_Vat"
            colOpoznienie.Name = "colOpoznienie"
            colOpoznienie.ReadOnly = True
            ' 
            ' colWartosc2
            ' 
            colWartosc2.DataPropertyName = "Suma_Calkowita"
            colWartosc2.HeaderText = "Suma_Calkowita"
            colWartosc2.Name = "colWartosc2"
            colWartosc2.ReadOnly = True
            ' 
            ' colWartoscPierwotna
            ' 
            colWartoscPierwotna.DataPropertyName = "Waluta"
            colWartoscPierwotna.HeaderText = "Waluta"
            colWartoscPierwotna.Name = "colWartoscPierwotna"
            colWartoscPierwotna.ReadOnly = True
            ' 
            ' TabPage2
            ' 
            TabPage2.Controls.Add(Panel4)
            TabPage2.Controls.Add(txtLogFile)
            TabPage2.Location = New Point(4, 34)
            TabPage2.Name = "TabPage2"
            TabPage2.Padding = New Padding(3)
            TabPage2.Size = New Size(921, 519)
            TabPage2.TabIndex = 1
            TabPage2.Text = "TabPage2"
            TabPage2.UseVisualStyleBackColor = True
            ' 
            ' Panel4
            ' 
            Panel4.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
            Panel4.Controls.Add(btn_FlushLog)
            Panel4.Controls.Add(btnGetLog)
            Panel4.Location = New Point(6, 467)
            Panel4.Name = "Panel4"
            Panel4.Size = New Size(649, 46)
            Panel4.TabIndex = 3
            ' 
            ' btn_FlushLog
            ' 
            btn_FlushLog.IconChar = FontAwesome.Sharp.IconChar.TrashCan
            btn_FlushLog.IconColor = Color.Black
            btn_FlushLog.IconFont = FontAwesome.Sharp.IconFont.Auto
            btn_FlushLog.IconSize = 26
            btn_FlushLog.ImageAlign = ContentAlignment.BottomCenter
            btn_FlushLog.Location = New Point(0, 5)
            btn_FlushLog.Name = "btn_FlushLog"
            btn_FlushLog.Size = New Size(36, 36)
            btn_FlushLog.TabIndex = 3
            btn_FlushLog.TextImageRelation = TextImageRelation.ImageBeforeText
            ToolTipInfo.SetToolTip(btn_FlushLog, "Anuluj aktualizację")
            btn_FlushLog.UseVisualStyleBackColor = True
            ' 
            ' btnGetLog
            ' 
            btnGetLog.IconChar = FontAwesome.Sharp.IconChar.RotateRight
            btnGetLog.IconColor = Color.Black
            btnGetLog.IconFont = FontAwesome.Sharp.IconFont.Auto
            btnGetLog.IconSize = 32
            btnGetLog.ImageAlign = ContentAlignment.TopCenter
            btnGetLog.Location = New Point(42, 5)
            btnGetLog.Name = "btnGetLog"
            btnGetLog.Size = New Size(36, 36)
            btnGetLog.TabIndex = 4
            btnGetLog.TextImageRelation = TextImageRelation.ImageBeforeText
            ToolTipInfo.SetToolTip(btnGetLog, "Anuluj aktualizację")
            btnGetLog.UseVisualStyleBackColor = True
            ' 
            ' txtLogFile
            ' 
            txtLogFile.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
            txtLogFile.Location = New Point(6, 6)
            txtLogFile.Multiline = True
            txtLogFile.Name = "txtLogFile"
            txtLogFile.ReadOnly = True
            txtLogFile.ScrollBars = ScrollBars.Vertical
            txtLogFile.Size = New Size(909, 455)
            txtLogFile.TabIndex = 0
            ' 
            ' MenuStrip1
            ' 
            MenuStrip1.ImageScalingSize = New Size(20, 20)
            MenuStrip1.Items.AddRange(New ToolStripItem() {ProfileToolStripMenuItem, ToolStripMenuItem1, InformacjeProgramuToolStripMenuItem})
            MenuStrip1.Location = New Point(0, 0)
            MenuStrip1.Name = "MenuStrip1"
            MenuStrip1.Size = New Size(950, 24)
            MenuStrip1.TabIndex = 1
            MenuStrip1.Text = "MenuStrip1"
            ' 
            ' ProfileToolStripMenuItem
            ' 
            ProfileToolStripMenuItem.DropDownItems.AddRange(New ToolStripItem() {NowyToolStripMenuItem, ImportToolStripMenuItem, ToolStripSeparator1})
            ProfileToolStripMenuItem.Name = "ProfileToolStripMenuItem"
            ProfileToolStripMenuItem.Size = New Size(53, 20)
            ProfileToolStripMenuItem.Text = "File"
            ' 
            ' NowyToolStripMenuItem
            ' 
            NowyToolStripMenuItem.Name = "NowyToolStripMenuItem"
            NowyToolStripMenuItem.Size = New Size(155, 22)
            NowyToolStripMenuItem.Text = "Dodaj nową licencje"
            ' 
            ' ImportToolStripMenuItem
            ' 
            ImportToolStripMenuItem.Name = "ImportToolStripMenuItem"
            ImportToolStripMenuItem.Size = New Size(155, 22)
            ImportToolStripMenuItem.Text = "Otwórz"
            ' 
            ' ToolStripSeparator1
            ' 
            ToolStripSeparator1.Name = "ToolStripSeparator1"
            ToolStripSeparator1.Size = New Size(152, 6)
            ' 
            ' ToolStripMenuItem1
            ' 
            ToolStripMenuItem1.DropDownItems.AddRange(New ToolStripItem() {MigrujToolStripMenuItem, GeneralSettingsMenuItem, InstrukcjaProgramuToolStripMenuItem, EmailSettingsMenuItem, SMSSettingsMenuItem, EnglishToolStripMenuItem, WebbrowserToolStripMenuItem5})
            ToolStripMenuItem1.Name = "ToolStripMenuItem1"
            ToolStripMenuItem1.Size = New Size(76, 20)
            ToolStripMenuItem1.Text = "Narzędzia"
            ' 
            ' MigrujToolStripMenuItem
            ' 
            MigrujToolStripMenuItem.Name = "MigrujToolStripMenuItem"
            MigrujToolStripMenuItem.Size = New Size(188, 22)
            MigrujToolStripMenuItem.Text = "Migruj"
            ' 
            ' GeneralSettingsMenuItem
            ' 
            GeneralSettingsMenuItem.Name = "GeneralSettingsMenuItem"
            GeneralSettingsMenuItem.Size = New Size(188, 22)
            GeneralSettingsMenuItem.Text = "Kopia zapasowa"
            ' 
            ' InstrukcjaProgramuToolStripMenuItem
            ' 
            InstrukcjaProgramuToolStripMenuItem.Name = "InstrukcjaProgramuToolStripMenuItem"
            InstrukcjaProgramuToolStripMenuItem.Size = New Size(188, 22)
            InstrukcjaProgramuToolStripMenuItem.Text = "Instrukcja programu"
            ' 
            ' EmailSettingsMenuItem
            ' 
            EmailSettingsMenuItem.Name = "EmailSettingsMenuItem"
            EmailSettingsMenuItem.Size = New Size(188, 22)
            EmailSettingsMenuItem.Text = "Windows Task"
            ' 
            ' SMSSettingsMenuItem
            ' 
            SMSSettingsMenuItem.Name = "SMSSettingsMenuItem"
            SMSSettingsMenuItem.Size = New Size(188, 22)
            SMSSettingsMenuItem.Text = "Polski"
            ' 
            ' EnglishToolStripMenuItem
            ' 
            EnglishToolStripMenuItem.Name = "EnglishToolStripMenuItem"
            EnglishToolStripMenuItem.Size = New Size(188, 22)
            EnglishToolStripMenuItem.Text = "Angielski"
            ' 
            ' WebbrowserToolStripMenuItem5
            ' 
            WebbrowserToolStripMenuItem5.Name = "WebbrowserToolStripMenuItem5"
            WebbrowserToolStripMenuItem5.Size = New Size(188, 22)
            WebbrowserToolStripMenuItem5.Text = "Webbrowser"
            ' 
            ' InformacjeProgramuToolStripMenuItem
            ' 
            InformacjeProgramuToolStripMenuItem.DropDownItems.AddRange(New ToolStripItem() {OProgramieToolStripMenuItem, SprawdzackualizacjeToolStripMenuItem, ToolStripSeparator3, AktualizacjaMenuItem, ZapiszObecnyProgramToolStripMenuItem, AboutToolStripMenuItem})
            InformacjeProgramuToolStripMenuItem.Name = "InformacjeProgramuToolStripMenuItem"
            InformacjeProgramuToolStripMenuItem.Size = New Size(57, 20)
            InformacjeProgramuToolStripMenuItem.Text = "Help"
            ' 
            ' OProgramieToolStripMenuItem
            ' 
            OProgramieToolStripMenuItem.Name = "OProgramieToolStripMenuItem"
            OProgramieToolStripMenuItem.Size = New Size(185, 22)
            OProgramieToolStripMenuItem.Text = "O programie"
            ' 
            ' SprawdzackualizacjeToolStripMenuItem
            ' 
            SprawdzackualizacjeToolStripMenuItem.Name = "SprawdzackualizacjeToolStripMenuItem"
            SprawdzackualizacjeToolStripMenuItem.Size = New Size(185, 22)
            SprawdzackualizacjeToolStripMenuItem.Text = "Sprawdz aktualizacje"
            ' 
            ' ToolStripSeparator3
            ' 
            ToolStripSeparator3.Name = "ToolStripSeparator3"
            ToolStripSeparator3.Size = New Size(182, 6)
            ' 
            ' AktualizacjaMenuItem
            ' 
            AktualizacjaMenuItem.Name = "AktualizacjaMenuItem"
            AktualizacjaMenuItem.Size = New Size(185, 22)
            AktualizacjaMenuItem.Text = "Sprawdz i Uaktualnij"
            ' 
            ' ZapiszObecnyProgramToolStripMenuItem
            ' 
            ZapiszObecnyProgramToolStripMenuItem.Name = "ZapiszObecnyProgramToolStripMenuItem"
            ZapiszObecnyProgramToolStripMenuItem.Size = New Size(185, 22)
            ZapiszObecnyProgramToolStripMenuItem.Text = "Zapisz obecny program"
            ' 
            ' AboutToolStripMenuItem
            ' 
            AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
            AboutToolStripMenuItem.Size = New Size(185, 22)
            AboutToolStripMenuItem.Text = "Przywróć poprzedni program"
            ' 
            ' lblProfile
            ' 
            lblProfile.Anchor = AnchorStyles.Top Or AnchorStyles.Right
            lblProfile.Location = New Point(734, 121)
            lblProfile.Name = "lblProfile"
            lblProfile.Size = New Size(200, 13)
            lblProfile.TabIndex = 2
            lblProfile.Text = "Jezyk"
            lblProfile.TextAlign = ContentAlignment.MiddleRight
            ' 
            ' bgSendNow
            ' 
            bgSendNow.WorkerReportsProgress = True
            bgSendNow.WorkerSupportsCancellation = True
            ' 
            ' bgSendSelected
            ' 
            bgSendSelected.WorkerReportsProgress = True
            bgSendSelected.WorkerSupportsCancellation = True
            ' 
            ' Panel5
            ' 
            Panel5.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
            Panel5.AutoSize = True
            Panel5.BackColor = Color.DarkOrange
            Panel5.Controls.Add(Lbl_SHOW_Error_Message)
            Panel5.Controls.Add(Label23)
            Panel5.Controls.Add(PictureBox2)
            Panel5.Location = New Point(-14, 25)
            Panel5.Name = "Panel5"
            Panel5.Size = New Size(976, 78)
            Panel5.TabIndex = 3
            ' 
            ' Lbl_SHOW_Error_Message
            ' 
            Lbl_SHOW_Error_Message.AutoSize = True
            Lbl_SHOW_Error_Message.Font = New Font("Segoe UI", 12F, FontStyle.Regular, GraphicsUnit.Point, CByte(238))
            Lbl_SHOW_Error_Message.ForeColor = Color.White
            Lbl_SHOW_Error_Message.Location = New Point(97, 46)
            Lbl_SHOW_Error_Message.Name = "Lbl_SHOW_Error_Message"
            Lbl_SHOW_Error_Message.Size = New Size(420, 20)
            Lbl_SHOW_Error_Message.TabIndex = 2
            Lbl_SHOW_Error_Message.Text = "Invalid license or lack of Internet on this PC. Is there no Internet?"
            ' 
            ' Label23
            ' 
            Label23.AutoSize = True
            Label23.Font = New Font("Tahoma", 27.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(238))
            Label23.ForeColor = Color.White
            Label23.Location = New Point(92, 3)
            Label23.Name = "Label23"
            Label23.Size = New Size(171, 45)
            Label23.TabIndex = 1
            Label23.Text = "Cysatra™"
            ' 
            ' PictureBox2
            ' 
            PictureBox2.Image = My.Resources.Resources.ALERT
            PictureBox2.Location = New Point(27, 10)
            PictureBox2.Name = "PictureBox2"
            PictureBox2.Size = New Size(60, 60)
            PictureBox2.SizeMode = PictureBoxSizeMode.StretchImage
            PictureBox2.TabIndex = 0
            PictureBox2.TabStop = False
            ' 
            ' bgGetSMSStatus
            ' 
            bgGetSMSStatus.WorkerReportsProgress = True
            bgGetSMSStatus.WorkerSupportsCancellation = True
            ' 
            ' LicenseInfo_Timer
            ' 
            LicenseInfo_Timer.Interval = 5000
            ' 
            ' Checked
            ' 
            Checked.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
            Checked.FalseValue = "Off"
            Checked.HeaderText = "Akcja"
            Checked.IndeterminateValue = "Off"
            Checked.Name = "Checked"
            Checked.Resizable = DataGridViewTriState.[False]
            Checked.TrueValue = "On"
            Checked.Width = 20
            ' 
            ' colId
            ' 
            colId.DataPropertyName = "ID"
            colId.HeaderText = "ID"
            colId.Name = "colId"
            colId.Visible = False
            ' 
            ' colDataWystawienia
            ' 
            colDataWystawienia.DataPropertyName = "Nazwa"
            colDataWystawienia.HeaderText = "Nazwa"
            colDataWystawienia.Name = "colDataWystawienia"
            ' 
            ' colTerminPlatnosci
            ' 
            colTerminPlatnosci.DataPropertyName = "Vat_Suma"
            colTerminPlatnosci.HeaderText = "Vat_Suma"
            colTerminPlatnosci.Name = "colTerminPlatnosci"
            ' 
            ' colNumer
            ' 
            colNumer.DataPropertyName = "STATUS_wiadomość"
            colNumer.HeaderText = "STATUS_wiadomość"
            colNumer.Name = "colNumer"
            ' 
            ' colKlient
            ' 
            colKlient.DataPropertyName = "Id_Env"
            colKlient.HeaderText = "Id_Env"
            colKlient.Name = "colKlient"
            ' 
            ' colEmail
            ' 
            colEmail.DataPropertyName = "Opis_Licencji"
            colEmail.HeaderText = "Opis_Licencji"
            colEmail.Name = "colEmail"
            ' 
            ' colTelefon
            ' 
            colTelefon.DataPropertyName = "Data_Ostatniego_Odswiezenia_Statusu"
            colTelefon.HeaderText = "Data_Ostatniego_Odswiezenia_Statusu"
            colTelefon.Name = "colTelefon"
            ' 
            ' colSpoznienie
            ' 
            colSpoznienie.DataPropertyName = "STATUS"
            colSpoznienie.HeaderText = "STATUS"
            colSpoznienie.Name = "colSpoznienie"
            ' 
            ' colDopuszczalne
            ' 
            colDopuszczalne.DataPropertyName = "Data_Wygasnia"
            colDopuszczalne.HeaderText = "Data_Wygasnia"
            colDopuszczalne.Name = "colDopuszczalne"
            ' 
            ' colDoSplaty
            ' 
            colDoSplaty.DataPropertyName = "Info_Typ"
            colDoSplaty.HeaderText = "Info_Typ"
            colDoSplaty.Name = "colDoSplaty"
            ' 
            ' colWartosc
            ' 
            colWartosc.DataPropertyName = "Suma_Calkowita"
            colWartosc.HeaderText = "Suma_Calkowita"
            colWartosc.Name = "colWartosc"
            ' 
            ' colDoSplatyWaluta
            ' 
            colDoSplatyWaluta.DataPropertyName = "Plan_Subskrypcji"
            DataGridViewCellStyle4.Alignment = DataGridViewContentAlignment.MiddleRight
            colDoSplatyWaluta.DefaultCellStyle = DataGridViewCellStyle4
            colDoSplatyWaluta.FillWeight = 95F
            colDoSplatyWaluta.HeaderText = "Plan_Subskrypcji"
            colDoSplatyWaluta.Name = "colDoSplatyWaluta"
            colDoSplatyWaluta.Visible = False
            ' 
            ' colWartoscWaluta
            ' 
            colWartoscWaluta.DataPropertyName = "Version"
            DataGridViewCellStyle5.Alignment = DataGridViewContentAlignment.MiddleRight
            colWartoscWaluta.DefaultCellStyle = DataGridViewCellStyle5
            colWartoscWaluta.FillWeight = 95F
            colWartoscWaluta.HeaderText = "Version"
            colWartoscWaluta.Name = "colWartoscWaluta"
            colWartoscWaluta.Visible = False
            ' 
            ' colOdsetki
            ' 
            colOdsetki.DataPropertyName = "Numer_Subskrypcji"
            DataGridViewCellStyle6.Alignment = DataGridViewContentAlignment.MiddleRight
            colOdsetki.DefaultCellStyle = DataGridViewCellStyle6
            colOdsetki.HeaderText = "Numer_Subskrypcji"
            colOdsetki.Name = "colOdsetki"
            colOdsetki.Visible = False
            ' 
            ' colWaluta
            ' 
            colWaluta.DataPropertyName = "Pozostala_liczba_miesiecy"
            DataGridViewCellStyle1.Alignment = DataGridViewContentAlignment.MiddleCenter
            colWaluta.DefaultCellStyle = DataGridViewCellStyle1
            colWaluta.FillWeight = 50F
            colWaluta.HeaderText = "Pozostala_liczba_miesiecy"
            colWaluta.Name = "colWaluta"
            colWaluta.Visible = False
            ' 
            ' colOstatnieEmail
            ' 
            colOstatnieEmail.DataPropertyName = "Pozostala_liczba_miesiecy_pozostala"
            colOstatnieEmail.FillWeight = 80F
            colOstatnieEmail.HeaderText = "Pozostala_liczba_miesiecy_pozostala"
            colOstatnieEmail.Name = "colOstatnieEmail"
            colOstatnieEmail.Visible = False
            ' 
            ' colOstatniSMS
            ' 
            colOstatniSMS.DataPropertyName = "poz_liczba_miesiecy_svgv"
            colOstatniSMS.FillWeight = 80F
            colOstatniSMS.HeaderText = "poz_liczba_miesiecy_svgv"
            colOstatniSMS.Name = "colOstatniSMS"
            colOstatniSMS.Visible = False
            ' 
            ' MainForm
            ' 
            AutoScaleMode = AutoScaleMode.None
            ClientSize = New Size(950, 681)
            Controls.Add(Panel5)
            Controls.Add(lblProfile)
            Controls.Add(TabControl)
            Controls.Add(MenuStrip1)
            Icon = CType(resources.GetObject("$this.Icon"), Icon)
            MainMenuStrip = MenuStrip1
            MinimumSize = New Size(966, 720)
            Name = "MainForm"
            SizeGripStyle = SizeGripStyle.Show
            StartPosition = FormStartPosition.CenterScreen
            Text = "Cysatra™"
            TabControl.ResumeLayout(False)
            TabPage1.ResumeLayout(False)
            TabPage1.PerformLayout()
            panelSummary.ResumeLayout(False)
            CType(numFilterOverdueTo, ComponentModel.ISupportInitialize).EndInit()
            CType(numFilterOverdueFrom, ComponentModel.ISupportInitialize).EndInit()
            Panel2.ResumeLayout(False)
            cmsSend.ResumeLayout(False)
            CType(dgNaleznosci, ComponentModel.ISupportInitialize).EndInit()
            menuNaleznosci.ResumeLayout(False)
            TabPage3.ResumeLayout(False)
            TabPage3.PerformLayout()
            Panel3.ResumeLayout(False)
            CType(dgHistoria, ComponentModel.ISupportInitialize).EndInit()
            TabPage2.ResumeLayout(False)
            TabPage2.PerformLayout()
            Panel4.ResumeLayout(False)
            MenuStrip1.ResumeLayout(False)
            MenuStrip1.PerformLayout()
            Panel5.ResumeLayout(False)
            Panel5.PerformLayout()
            CType(PictureBox2, ComponentModel.ISupportInitialize).EndInit()
            ResumeLayout(False)
            PerformLayout()
        End Sub

        Friend WithEvents TabControl As TabControl
        Friend WithEvents TabPage1 As TabPage
        Friend WithEvents Label19 As Label
        Friend WithEvents Label7 As Label
        Friend WithEvents Panel2 As Panel
        Friend WithEvents ToolStripSeparator4 As ToolStripSeparator
        Friend WithEvents TabPage3 As TabPage
        Friend WithEvents Panel3 As Panel
        Friend WithEvents Label9 As Label
        Friend WithEvents Label3 As Label
        Friend WithEvents Label2 As Label
        Friend WithEvents Label21 As Label
        Friend WithEvents Panel4 As Panel
        Friend WithEvents ImportToolStripMenuItem As ToolStripMenuItem
        Friend WithEvents MigrujToolStripMenuItem As ToolStripMenuItem
        Friend WithEvents InstrukcjaProgramuToolStripMenuItem As ToolStripMenuItem
        Friend WithEvents EnglishToolStripMenuItem As ToolStripMenuItem
        Friend WithEvents WebbrowserToolStripMenuItem5 As ToolStripMenuItem
        Friend WithEvents InformacjeProgramuToolStripMenuItem As ToolStripMenuItem
        Friend WithEvents OProgramieToolStripMenuItem As ToolStripMenuItem
        Friend WithEvents SprawdzackualizacjeToolStripMenuItem As ToolStripMenuItem
        Friend WithEvents ZapiszObecnyProgramToolStripMenuItem As ToolStripMenuItem
        Friend WithEvents Panel5 As Panel
        Friend WithEvents Lbl_SHOW_Error_Message As Label
        Friend WithEvents Label23 As Label
        Friend WithEvents PictureBox2 As PictureBox
        Friend WithEvents BW_Get_Cities_Countries As System.ComponentModel.BackgroundWorker
        Friend WithEvents LicenseInfo_Timer As Timer
        Friend WithEvents ToolTipInfo As ToolTip
    End Class
End Namespace
