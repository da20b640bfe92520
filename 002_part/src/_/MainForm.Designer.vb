Namespace 넆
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
            TabControl1 = New TabControl()
            TabPage5 = New TabPage()
            panelSummary = New Panel()
            txtSumTotalCurrency = New Label()
            txtSumToPayCurrency = New Label()
            txtSumToPay = New Label()
            txtSumTotal = New Label()
            btnFilter = New FontAwesome.Sharp.IconButton()
            txtFilter = New TextBox()
            Label38 = New Label()
            numFilterOverdueTo = New NumericUpDown()
            numFilterOverdueFrom = New NumericUpDown()
            Label37 = New Label()
            dtFilterTo = New DateTimePicker()
            dtFilterFrom = New DateTimePicker()
            Label36 = New Label()
            cbNaleznosciFilter = New ComboBox()
            Label34 = New Label()
            PanelNaleznosci = New Panel()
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
            ToolStripSeparator2 = New ToolStripSeparator()
            menuSendSelected = New ToolStripMenuItem()
            menuSendEmail = New ToolStripMenuItem()
            menuSendSms = New ToolStripMenuItem()
            ToolStripSeparator3 = New ToolStripSeparator()
            menuListSettings = New ToolStripMenuItem()
            menuRefresh = New ToolStripMenuItem()
            TabPage6 = New TabPage()
            PanelHistory = New Panel()
            btnHistoryExport = New FontAwesome.Sharp.IconButton()
            btnFlushHistory = New FontAwesome.Sharp.IconButton()
            btnHistoryRefresh = New FontAwesome.Sharp.IconButton()
            selHistoryFilter = New TextBox()
            Label22 = New Label()
            btnHistoryFilter = New Button()
            selHistoryType = New ComboBox()
            Label28 = New Label()
            datHistoryTo = New DateTimePicker()
            Label27 = New Label()
            datHistoryFrom = New DateTimePicker()
            Label26 = New Label()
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
            PanelLog = New Panel()
            btn_FlushLog = New FontAwesome.Sharp.IconButton()
            btnGetLog = New FontAwesome.Sharp.IconButton()
            txtLogFile = New TextBox()
            MenuStrip1 = New MenuStrip()
            ProfileToolStripMenuItem = New ToolStripMenuItem()
            NowyToolStripMenuItem = New ToolStripMenuItem()
            ProfileManagerMenuItem = New ToolStripMenuItem()
            ToolStripSeparator1 = New ToolStripSeparator()
            ToolStripMenuItem1 = New ToolStripMenuItem()
            DatabseMenuItem = New ToolStripMenuItem()
            GeneralSettingsMenuItem = New ToolStripMenuItem()
            TemplatesMenuItem = New ToolStripMenuItem()
            EmailSettingsMenuItem = New ToolStripMenuItem()
            SMSSettingsMenuItem = New ToolStripMenuItem()
            SchedulerMenuItem = New ToolStripMenuItem()
            PasswordMenuItem = New ToolStripMenuItem()
            HelpToolStripMenuItem = New ToolStripMenuItem()
            IndexToolStripMenuItem = New ToolStripMenuItem()
            TematyPomocyToolStripMenuItem = New ToolStripMenuItem()
            toolStripSeparator5 = New ToolStripSeparator()
            AktualizacjaMenuItem = New ToolStripMenuItem()
            LicencjaToolStripMenuItem = New ToolStripMenuItem()
            AboutToolStripMenuItem = New ToolStripMenuItem()
            lblProfile = New Label()
            bgSendNow = New System.ComponentModel.BackgroundWorker()
            bgSendSelected = New System.ComponentModel.BackgroundWorker()
            Panel = New Panel()
            Label18 = New Label()
            Label17 = New Label()
            PictureBox1 = New PictureBox()
            bgGetSMSStatus = New System.ComponentModel.BackgroundWorker()
            UpdateCheckWorker = New System.ComponentModel.BackgroundWorker()
            UpdateCheck = New Timer(components)
            ToolTip1 = New ToolTip(components)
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
            TabControl1.SuspendLayout()
            TabPage5.SuspendLayout()
            panelSummary.SuspendLayout()
            CType(numFilterOverdueTo, ComponentModel.ISupportInitialize).BeginInit()
            CType(numFilterOverdueFrom, ComponentModel.ISupportInitialize).BeginInit()
            PanelNaleznosci.SuspendLayout()
            cmsSend.SuspendLayout()
            CType(dgNaleznosci, ComponentModel.ISupportInitialize).BeginInit()
            menuNaleznosci.SuspendLayout()
            TabPage6.SuspendLayout()
            PanelHistory.SuspendLayout()
            CType(dgHistoria, ComponentModel.ISupportInitialize).BeginInit()
            TabPage2.SuspendLayout()
            PanelLog.SuspendLayout()
            MenuStrip1.SuspendLayout()
            Panel.SuspendLayout()
            CType(PictureBox1, ComponentModel.ISupportInitialize).BeginInit()
            SuspendLayout()
            ' 
            ' TabControl
            ' 
            TabControl1.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
            TabControl1.Controls.Add(TabPage5)
            TabControl1.Controls.Add(TabPage6)
            TabControl1.Controls.Add(TabPage2)
            TabControl1.ItemSize = New Size(60, 30)
            TabControl1.Location = New Point(12, 112)
            TabControl1.Name = "TabControl"
            TabControl1.Padding = New Point(12, 3)
            TabControl1.SelectedIndex = 0
            TabControl1.Size = New Size(929, 557)
            TabControl1.TabIndex = 0
            ' 
            ' TabPage1
            ' 
            TabPage5.Controls.Add(panelSummary)
            TabPage5.Controls.Add(btnFilter)
            TabPage5.Controls.Add(txtFilter)
            TabPage5.Controls.Add(Label38)
            TabPage5.Controls.Add(numFilterOverdueTo)
            TabPage5.Controls.Add(numFilterOverdueFrom)
            TabPage5.Controls.Add(Label37)
            TabPage5.Controls.Add(dtFilterTo)
            TabPage5.Controls.Add(dtFilterFrom)
            TabPage5.Controls.Add(Label36)
            TabPage5.Controls.Add(cbNaleznosciFilter)
            TabPage5.Controls.Add(Label34)
            TabPage5.Controls.Add(PanelNaleznosci)
            TabPage5.Controls.Add(lblNaleznosciCount)
            TabPage5.Controls.Add(dgNaleznosci)
            TabPage5.Location = New Point(4, 34)
            TabPage5.Name = "TabPage1"
            TabPage5.Padding = New Padding(3)
            TabPage5.Size = New Size(921, 519)
            TabPage5.TabIndex = 4
            TabPage5.Text = "TabPage4"
            TabPage5.UseVisualStyleBackColor = True
            ' 
            ' Panel1
            ' 
            panelSummary.Anchor = AnchorStyles.Left Or AnchorStyles.Right
            panelSummary.AutoScroll = True
            panelSummary.BackColor = SystemColors.AppWorkspace
            panelSummary.Controls.Add(txtSumTotalCurrency)
            panelSummary.Controls.Add(txtSumToPayCurrency)
            panelSummary.Controls.Add(txtSumToPay)
            panelSummary.Controls.Add(txtSumTotal)
            panelSummary.Location = New Point(6, 438)
            panelSummary.Name = "Panel1"
            panelSummary.Size = New Size(909, 22)
            panelSummary.TabIndex = 26
            ' 
            ' Label1
            ' 
            txtSumTotalCurrency.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
            txtSumTotalCurrency.AutoEllipsis = True
            txtSumTotalCurrency.BackColor = SystemColors.Control
            txtSumTotalCurrency.FlatStyle = FlatStyle.Flat
            txtSumTotalCurrency.Location = New Point(823, 2)
            txtSumTotalCurrency.Name = "Label1"
            txtSumTotalCurrency.Size = New Size(78, 18)
            txtSumTotalCurrency.TabIndex = 32
            txtSumTotalCurrency.Text = "___"
            txtSumTotalCurrency.TextAlign = ContentAlignment.MiddleRight
            ToolTip1.SetToolTip(txtSumTotalCurrency, "Miesiące")
            ' 
            ' Label6
            ' 
            txtSumToPayCurrency.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
            txtSumToPayCurrency.AutoEllipsis = True
            txtSumToPayCurrency.BackColor = SystemColors.Control
            txtSumToPayCurrency.FlatStyle = FlatStyle.Flat
            txtSumToPayCurrency.Location = New Point(744, 2)
            txtSumToPayCurrency.Name = "Label6"
            txtSumToPayCurrency.Size = New Size(78, 18)
            txtSumToPayCurrency.TabIndex = 31
            txtSumToPayCurrency.Text = "___"
            txtSumToPayCurrency.TextAlign = ContentAlignment.MiddleRight
            ToolTip1.SetToolTip(txtSumToPayCurrency, "Miesiące")
            ' 
            ' Label5
            ' 
            txtSumToPay.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
            txtSumToPay.AutoEllipsis = True
            txtSumToPay.BackColor = SystemColors.Control
            txtSumToPay.FlatStyle = FlatStyle.Flat
            txtSumToPay.Location = New Point(586, 2)
            txtSumToPay.Name = "Label5"
            txtSumToPay.Size = New Size(78, 18)
            txtSumToPay.TabIndex = 30
            txtSumToPay.Text = "___"
            txtSumToPay.TextAlign = ContentAlignment.MiddleRight
            ToolTip1.SetToolTip(txtSumToPay, "Miesiące")
            ' 
            ' Label4
            ' 
            txtSumTotal.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
            txtSumTotal.AutoEllipsis = True
            txtSumTotal.BackColor = SystemColors.Control
            txtSumTotal.FlatStyle = FlatStyle.Flat
            txtSumTotal.Location = New Point(665, 2)
            txtSumTotal.Name = "Label4"
            txtSumTotal.Size = New Size(78, 18)
            txtSumTotal.TabIndex = 29
            txtSumTotal.Text = "___"
            txtSumTotal.TextAlign = ContentAlignment.MiddleRight
            ToolTip1.SetToolTip(txtSumTotal, "Miesiące")
            ' 
            ' IconButton1
            ' 
            btnFilter.IconChar = FontAwesome.Sharp.IconChar.Filter
            btnFilter.IconColor = Color.Black
            btnFilter.IconFont = FontAwesome.Sharp.IconFont.Auto
            btnFilter.IconSize = 32
            btnFilter.ImageAlign = ContentAlignment.BottomCenter
            btnFilter.Location = New Point(488, 7)
            btnFilter.Name = "IconButton1"
            btnFilter.Size = New Size(48, 48)
            btnFilter.TabIndex = 24
            btnFilter.TextImageRelation = TextImageRelation.ImageBeforeText
            ToolTip1.SetToolTip(btnFilter, "Wyszukuj licencje z dowolnego miejsca")
            btnFilter.UseVisualStyleBackColor = True
            ' 
            ' TB_Waluta
            ' 
            txtFilter.Location = New Point(130, 34)
            txtFilter.Name = "TB_Waluta"
            txtFilter.Size = New Size(352, 20)
            txtFilter.TabIndex = 5
            ' 
            ' Label19
            ' 
            Label38.AutoSize = True
            Label38.Location = New Point(6, 37)
            Label38.Name = "Label19"
            Label38.Size = New Size(118, 13)
            Label38.TabIndex = 23
            Label38.Text = "Waluta zakupu licencji"
            ' 
            ' NCena
            ' 
            numFilterOverdueTo.Location = New Point(441, 8)
            numFilterOverdueTo.Maximum = New Decimal(New Integer() {10000000, 0, 0, 0})
            numFilterOverdueTo.Name = "NCena"
            numFilterOverdueTo.Size = New Size(41, 20)
            numFilterOverdueTo.TabIndex = 4
            numFilterOverdueTo.TextAlign = HorizontalAlignment.Center
            numFilterOverdueTo.Value = New Decimal(New Integer() {999, 0, 0, 0})
            ' 
            ' NVat
            ' 
            numFilterOverdueFrom.Location = New Point(376, 8)
            numFilterOverdueFrom.Minimum = New Decimal(New Integer() {999, 0, 0, Integer.MinValue})
            numFilterOverdueFrom.Name = "NVat"
            numFilterOverdueFrom.Size = New Size(41, 20)
            numFilterOverdueFrom.TabIndex = 3
            numFilterOverdueFrom.TextAlign = HorizontalAlignment.Center
            numFilterOverdueFrom.Value = New Decimal(New Integer() {999, 0, 0, Integer.MinValue})
            ' 
            ' Label7
            ' 
            Label37.AutoSize = True
            Label37.Location = New Point(302, 11)
            Label37.Name = "Label7"
            Label37.Size = New Size(137, 13)
            Label37.TabIndex = 20
            Label37.Text = "Cena bez vat + miech Vat"
            ' 
            ' DTPData_Pozyskania
            ' 
            dtFilterTo.CustomFormat = "dd/MM/yyyy"
            dtFilterTo.Format = DateTimePickerFormat.Custom
            dtFilterTo.Location = New Point(199, 8)
            dtFilterTo.Name = "DTPData_Pozyskania"
            dtFilterTo.Size = New Size(93, 20)
            dtFilterTo.TabIndex = 2
            dtFilterTo.Value = New Date(2021, 11, 12, 0, 0, 0, 0)
            ' 
            ' DTPData_Wygasniecia
            ' 
            dtFilterFrom.CustomFormat = "dd/MM/yyyy"
            dtFilterFrom.Format = DateTimePickerFormat.Custom
            dtFilterFrom.Location = New Point(88, 8)
            dtFilterFrom.Name = "DTPData_Wygasniecia"
            dtFilterFrom.Size = New Size(93, 20)
            dtFilterFrom.TabIndex = 1
            dtFilterFrom.Value = New Date(2021, 11, 12, 0, 0, 0, 0)
            ' 
            ' Label22
            ' 
            Label36.AutoSize = True
            Label36.Location = New Point(6, 11)
            Label36.Name = "Label22"
            Label36.Size = New Size(194, 13)
            Label36.TabIndex = 17
            Label36.Text = "Zakres dat w grid: pozyskania/wygaśnięcia"
            ' 
            ' CB_Rodzaj_Env
            ' 
            cbNaleznosciFilter.Anchor = AnchorStyles.Top Or AnchorStyles.Right
            cbNaleznosciFilter.DropDownStyle = ComboBoxStyle.DropDownList
            cbNaleznosciFilter.FormattingEnabled = True
            cbNaleznosciFilter.Items.AddRange(New Object() {"No Filter", "Officially Free Environments", "Physically Complete Environments", "Paid Environment"})
            cbNaleznosciFilter.Location = New Point(721, 33)
            cbNaleznosciFilter.Name = "CB_Rodzaj_Env"
            cbNaleznosciFilter.Size = New Size(194, 21)
            cbNaleznosciFilter.TabIndex = 7
            ' 
            ' Label18
            ' 
            Label34.Anchor = AnchorStyles.Top Or AnchorStyles.Right
            Label34.AutoSize = True
            Label34.Location = New Point(718, 11)
            Label34.Name = "Label18"
            Label34.Size = New Size(108, 13)
            Label34.TabIndex = 15
            Label34.Text = "Filtr selecji licencji:"
            ' 
            ' Panel2
            ' 
            PanelNaleznosci.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left
            PanelNaleznosci.Controls.Add(btnSettlementsExport)
            PanelNaleznosci.Controls.Add(btnRefreshSettlements)
            PanelNaleznosci.Controls.Add(btnSend)
            PanelNaleznosci.Location = New Point(6, 467)
            PanelNaleznosci.Name = "Panel2"
            PanelNaleznosci.Size = New Size(649, 46)
            PanelNaleznosci.TabIndex = 14
            ' 
            ' IBtAktualizujDane
            ' 
            btnSettlementsExport.IconChar = FontAwesome.Sharp.IconChar.FileExcel
            btnSettlementsExport.IconColor = Color.Black
            btnSettlementsExport.IconFont = FontAwesome.Sharp.IconFont.Auto
            btnSettlementsExport.IconSize = 24
            btnSettlementsExport.ImageAlign = ContentAlignment.BottomCenter
            btnSettlementsExport.Location = New Point(139, 5)
            btnSettlementsExport.Name = "IBtAktualizujDane"
            btnSettlementsExport.Size = New Size(36, 36)
            btnSettlementsExport.TabIndex = 15
            btnSettlementsExport.TextImageRelation = TextImageRelation.ImageBeforeText
            ToolTip1.SetToolTip(btnSettlementsExport, "Aktualizuj wybrane dane Env")
            btnSettlementsExport.UseVisualStyleBackColor = True
            ' 
            ' IBtAnulujModyfikacje
            ' 
            btnRefreshSettlements.IconChar = FontAwesome.Sharp.IconChar.RotateRight
            btnRefreshSettlements.IconColor = Color.Black
            btnRefreshSettlements.IconFont = FontAwesome.Sharp.IconFont.Auto
            btnRefreshSettlements.IconSize = 32
            btnRefreshSettlements.ImageAlign = ContentAlignment.TopCenter
            btnRefreshSettlements.Location = New Point(180, 5)
            btnRefreshSettlements.Name = "IBtAnulujModyfikacje"
            btnRefreshSettlements.Size = New Size(36, 36)
            btnRefreshSettlements.TabIndex = 16
            btnRefreshSettlements.TextImageRelation = TextImageRelation.ImageBeforeText
            ToolTip1.SetToolTip(btnRefreshSettlements, "Anuluj aktualizację")
            btnRefreshSettlements.UseVisualStyleBackColor = True
            ' 
            ' BtEnvCommand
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
            btnSend.Name = "BtEnvCommand"
            btnSend.NormalImage = "normal_BT_Edit_Download"
            btnSend.Size = New Size(134, 36)
            btnSend.TabIndex = 9
            btnSend.Text = "Akcje"
            btnSend.TextAlign = ContentAlignment.MiddleLeft
            btnSend.UseVisualStyleBackColor = True
            ' 
            ' CMS_EnvCommand
            ' 
            cmsSend.ImageScalingSize = New Size(20, 20)
            cmsSend.Items.AddRange(New ToolStripItem() {menuSendAll, menuSendSelectedOnly, menuSendSelectedEmail, menuSendSelectedSMS})
            cmsSend.Name = "CMS_EnvCommand"
            cmsSend.Size = New Size(243, 92)
            ' 
            ' Zapisz
            ' 
            menuSendAll.Name = "Zapisz"
            menuSendAll.Size = New Size(242, 22)
            menuSendAll.Text = "Zapisz Zmiany"
            ' 
            ' Kopiuj
            ' 
            menuSendSelectedOnly.Name = "Kopiuj"
            menuSendSelectedOnly.Size = New Size(242, 22)
            menuSendSelectedOnly.Text = "Kopiuj"
            ' 
            ' Lookup
            ' 
            menuSendSelectedEmail.Name = "Lookup"
            menuSendSelectedEmail.Size = New Size(242, 22)
            menuSendSelectedEmail.Text = "Zapytaj o dodatkowe informacje"
            ' 
            ' Notification
            ' 
            menuSendSelectedSMS.Name = "Notification"
            menuSendSelectedSMS.Size = New Size(242, 22)
            menuSendSelectedSMS.Text = "Powiadomienia"
            ' 
            ' LblStatus
            ' 
            lblNaleznosciCount.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
            lblNaleznosciCount.Font = New Font("Segoe UI", 12F, FontStyle.Bold, GraphicsUnit.Point, CByte(238))
            lblNaleznosciCount.Location = New Point(815, 479)
            lblNaleznosciCount.Name = "LblStatus"
            lblNaleznosciCount.Size = New Size(100, 20)
            lblNaleznosciCount.TabIndex = 9
            lblNaleznosciCount.Text = "Status"
            lblNaleznosciCount.TextAlign = ContentAlignment.MiddleRight
            ' 
            ' Dgv_Wszystkie_Licencje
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
            dgNaleznosci.Name = "Dgv_Wszystkie_Licencje"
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
            ' CMS_Dgv_Wszystkie_Licencje
            ' 
            menuNaleznosci.ImageScalingSize = New Size(20, 20)
            menuNaleznosci.Items.AddRange(New ToolStripItem() {menuHistory, ToolStripSeparator2, menuSendSelected, menuSendEmail, menuSendSms, ToolStripSeparator3, menuListSettings, menuRefresh})
            menuNaleznosci.Name = "CMS_Dgv_Wszystkie_Licencje"
            menuNaleznosci.Size = New Size(243, 148)
            ' 
            ' DziałańToolStripMenuItem
            ' 
            menuHistory.Font = New Font("Segoe UI", 9F, FontStyle.Bold, GraphicsUnit.Point, CByte(238))
            menuHistory.Name = "DziałańToolStripMenuItem"
            menuHistory.Size = New Size(242, 22)
            menuHistory.Text = "___"
            ' 
            ' ToolStripSeparator4
            ' 
            ToolStripSeparator2.Name = "ToolStripSeparator4"
            ToolStripSeparator2.Size = New Size(239, 6)
            ' 
            ' NazwaToolStripMenuItem
            ' 
            menuSendSelected.Name = "NazwaToolStripMenuItem"
            menuSendSelected.Size = New Size(242, 22)
            menuSendSelected.Text = "Kopiuj"
            ' 
            ' NumerLicencjiToolStripMenuItem
            ' 
            menuSendEmail.Name = "NumerLicencjiToolStripMenuItem"
            menuSendEmail.Size = New Size(242, 22)
            menuSendEmail.Text = "Zapytaj o dodatkowe informacje"
            ' 
            ' URLToolStripMenuItem
            ' 
            menuSendSms.Name = "URLToolStripMenuItem"
            menuSendSms.Size = New Size(242, 22)
            menuSendSms.Text = "Powiadomienia"
            ' 
            ' ToolStripSeparator2
            ' 
            ToolStripSeparator3.Name = "ToolStripSeparator2"
            ToolStripSeparator3.Size = New Size(239, 6)
            ' 
            ' TYPToolStripMenuItem
            ' 
            menuListSettings.Name = "TYPToolStripMenuItem"
            menuListSettings.Size = New Size(242, 22)
            menuListSettings.Text = "Edycja środowiska"
            ' 
            ' StatusToolStripMenuItem
            ' 
            menuRefresh.Name = "StatusToolStripMenuItem"
            menuRefresh.Size = New Size(242, 22)
            menuRefresh.Text = "Status"
            ' 
            ' TabPage3
            ' 
            TabPage6.Controls.Add(PanelHistory)
            TabPage6.Controls.Add(selHistoryFilter)
            TabPage6.Controls.Add(Label22)
            TabPage6.Controls.Add(btnHistoryFilter)
            TabPage6.Controls.Add(selHistoryType)
            TabPage6.Controls.Add(Label28)
            TabPage6.Controls.Add(datHistoryTo)
            TabPage6.Controls.Add(Label27)
            TabPage6.Controls.Add(datHistoryFrom)
            TabPage6.Controls.Add(Label26)
            TabPage6.Controls.Add(lblHistoryCount)
            TabPage6.Controls.Add(dgHistoria)
            TabPage6.Location = New Point(4, 34)
            TabPage6.Name = "TabPage3"
            TabPage6.Size = New Size(921, 519)
            TabPage6.TabIndex = 5
            TabPage6.Text = "TabPage3"
            TabPage6.UseVisualStyleBackColor = True
            ' 
            ' Panel3
            ' 
            PanelHistory.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
            PanelHistory.Controls.Add(btnHistoryExport)
            PanelHistory.Controls.Add(btnFlushHistory)
            PanelHistory.Controls.Add(btnHistoryRefresh)
            PanelHistory.Location = New Point(6, 467)
            PanelHistory.Name = "Panel3"
            PanelHistory.Size = New Size(649, 46)
            PanelHistory.TabIndex = 22
            ' 
            ' RodzajSubskrypcjiIconButt
            ' 
            btnHistoryExport.IconChar = FontAwesome.Sharp.IconChar.FileExcel
            btnHistoryExport.IconColor = Color.Black
            btnHistoryExport.IconFont = FontAwesome.Sharp.IconFont.Auto
            btnHistoryExport.IconSize = 24
            btnHistoryExport.ImageAlign = ContentAlignment.BottomCenter
            btnHistoryExport.Location = New Point(0, 5)
            btnHistoryExport.Name = "RodzajSubskrypcjiIconButt"
            btnHistoryExport.Size = New Size(36, 36)
            btnHistoryExport.TabIndex = 13
            btnHistoryExport.TextImageRelation = TextImageRelation.ImageBeforeText
            ToolTip1.SetToolTip(btnHistoryExport, "Pokaż informacje o licencji")
            btnHistoryExport.UseVisualStyleBackColor = True
            ' 
            ' RodzajLicencjiIconButton
            ' 
            btnFlushHistory.IconChar = FontAwesome.Sharp.IconChar.TrashCan
            btnFlushHistory.IconColor = Color.Black
            btnFlushHistory.IconFont = FontAwesome.Sharp.IconFont.Auto
            btnFlushHistory.IconSize = 26
            btnFlushHistory.ImageAlign = ContentAlignment.BottomCenter
            btnFlushHistory.Location = New Point(42, 5)
            btnFlushHistory.Name = "RodzajLicencjiIconButton"
            btnFlushHistory.Size = New Size(36, 36)
            btnFlushHistory.TabIndex = 14
            btnFlushHistory.TextImageRelation = TextImageRelation.ImageBeforeText
            ToolTip1.SetToolTip(btnFlushHistory, "Anuluj aktualizację")
            btnFlushHistory.UseVisualStyleBackColor = True
            ' 
            ' IconButton2
            ' 
            btnHistoryRefresh.IconChar = FontAwesome.Sharp.IconChar.RotateRight
            btnHistoryRefresh.IconColor = Color.Black
            btnHistoryRefresh.IconFont = FontAwesome.Sharp.IconFont.Auto
            btnHistoryRefresh.IconSize = 32
            btnHistoryRefresh.ImageAlign = ContentAlignment.TopCenter
            btnHistoryRefresh.Location = New Point(84, 5)
            btnHistoryRefresh.Name = "IconButton2"
            btnHistoryRefresh.Size = New Size(36, 36)
            btnHistoryRefresh.TabIndex = 15
            btnHistoryRefresh.TextImageRelation = TextImageRelation.ImageBeforeText
            ToolTip1.SetToolTip(btnHistoryRefresh, "Anuluj aktualizację")
            btnHistoryRefresh.UseVisualStyleBackColor = True
            ' 
            ' Tb_Wyszukaj_Tylko_Env
            ' 
            selHistoryFilter.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
            selHistoryFilter.Location = New Point(639, 5)
            selHistoryFilter.Name = "Tb_Wyszukaj_Tylko_Env"
            selHistoryFilter.Size = New Size(212, 20)
            selHistoryFilter.TabIndex = 20
            ' 
            ' Label9
            ' 
            Label22.AutoSize = True
            Label22.Location = New Point(515, 9)
            Label22.Name = "Label9"
            Label22.Size = New Size(118, 13)
            Label22.TabIndex = 21
            Label22.Text = "Waluta zakupu licencji"
            ' 
            ' Button1
            ' 
            btnHistoryFilter.Anchor = AnchorStyles.Top Or AnchorStyles.Right
            btnHistoryFilter.Location = New Point(857, 4)
            btnHistoryFilter.Name = "Button1"
            btnHistoryFilter.Size = New Size(55, 23)
            btnHistoryFilter.TabIndex = 21
            btnHistoryFilter.Text = "Filtruj"
            btnHistoryFilter.UseVisualStyleBackColor = True
            ' 
            ' CB_Wybierz_Typ_Env
            ' 
            selHistoryType.DropDownStyle = ComboBoxStyle.DropDownList
            selHistoryType.FormattingEnabled = True
            selHistoryType.Items.AddRange(New Object() {"RODZAJ", "Enterprise", "Custom"})
            selHistoryType.Location = New Point(381, 5)
            selHistoryType.Name = "CB_Wybierz_Typ_Env"
            selHistoryType.Size = New Size(121, 21)
            selHistoryType.TabIndex = 19
            ' 
            ' Label3
            ' 
            Label28.AutoSize = True
            Label28.Location = New Point(350, 9)
            Label28.Name = "Label3"
            Label28.Size = New Size(28, 13)
            Label28.TabIndex = 18
            Label28.Text = "Filtr"
            ' 
            ' Dtp_Data_Wygasniecia
            ' 
            datHistoryTo.CustomFormat = "dd/MM/yyyy"
            datHistoryTo.Format = DateTimePickerFormat.Custom
            datHistoryTo.Location = New Point(202, 5)
            datHistoryTo.Name = "Dtp_Data_Wygasniecia"
            datHistoryTo.Size = New Size(139, 20)
            datHistoryTo.TabIndex = 17
            ' 
            ' Label2
            ' 
            Label27.AutoSize = True
            Label27.Location = New Point(178, 9)
            Label27.Name = "Label2"
            Label27.Size = New Size(19, 13)
            Label27.TabIndex = 16
            Label27.Text = "Do:"
            ' 
            ' Dtp_Data_Pozyskania
            ' 
            datHistoryFrom.CustomFormat = "dd/MM/yyyy"
            datHistoryFrom.Format = DateTimePickerFormat.Custom
            datHistoryFrom.Location = New Point(33, 5)
            datHistoryFrom.Name = "Dtp_Data_Pozyskania"
            datHistoryFrom.Size = New Size(139, 20)
            datHistoryFrom.TabIndex = 15
            ' 
            ' Label21
            ' 
            Label26.AutoSize = True
            Label26.Location = New Point(8, 9)
            Label26.Name = "Label21"
            Label26.Size = New Size(21, 13)
            Label26.TabIndex = 14
            Label26.Text = "Od:"
            ' 
            ' Label14
            ' 
            lblHistoryCount.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
            lblHistoryCount.Font = New Font("Segoe UI", 12F, FontStyle.Bold, GraphicsUnit.Point, CByte(238))
            lblHistoryCount.Location = New Point(812, 483)
            lblHistoryCount.Name = "Label14"
            lblHistoryCount.Size = New Size(100, 20)
            lblHistoryCount.TabIndex = 11
            lblHistoryCount.Text = "Status"
            lblHistoryCount.TextAlign = ContentAlignment.MiddleRight
            ' 
            ' Dgv_Envs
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
            dgHistoria.Name = "Dgv_Envs"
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
            ' Env_Pozostala_Liczba_Dni
            ' 
            colDataWys.DataPropertyName = "Liczba_Dni_Pozostala_Env3"
            colDataWys.HeaderText = "Liczba_Dni_Pozostala_Env3"
            colDataWys.Name = "Env_Pozostala_Liczba_Dni"
            colDataWys.ReadOnly = True
            ' 
            ' Env_Numer_Licencji
            ' 
            colTyp.DataPropertyName = "Numer_Licencji"
            colTyp.HeaderText = "Numer_Licencji"
            colTyp.Name = "Env_Numer_Licencji"
            colTyp.ReadOnly = True
            ' 
            ' Env_Data_PozyskanialIcz
            ' 
            colStatus.DataPropertyName = "Data_Pozyskania"
            colStatus.HeaderText = "Data_Pozyskania"
            colStatus.Name = "Env_Data_PozyskanialIcz"
            colStatus.ReadOnly = True
            ' 
            ' Env_Data_Wygasnia
            ' 
            colIDX.DataPropertyName = "Data_Wygasnia"
            colIDX.HeaderText = "Data_Wygasnia"
            colIDX.Name = "Env_Data_Wygasnia"
            colIDX.ReadOnly = True
            colIDX.Visible = False
            ' 
            ' Env_AppVer
            ' 
            colDokumentNr.DataPropertyName = "AppVer"
            colDokumentNr.HeaderText = "AppVer"
            colDokumentNr.Name = "Env_AppVer"
            colDokumentNr.ReadOnly = True
            ' 
            ' Env_Id_Env
            ' 
            colKlientNazwa.DataPropertyName = "Id_Env"
            colKlientNazwa.HeaderText = "Id_Env"
            colKlientNazwa.Name = "Env_Id_Env"
            colKlientNazwa.ReadOnly = True
            ' 
            ' Env_VAT_Suma
            ' 
            colTermin.DataPropertyName = "Vat_Suma"
            colTermin.HeaderText = "Vat_Suma"
            colTermin.Name = "Env_VAT_Suma"
            colTermin.ReadOnly = True
            ' 
            ' Env_Cena_Bez_Vat
            ' 
            colOpoznienie.DataPropertyName = "Cena_Bez_Vat"
            colOpoznienie.HeaderText = "Cena_Bez_Vat"
            colOpoznienie.Name = "Env_Cena_Bez_Vat"
            colOpoznienie.ReadOnly = True
            ' 
            ' Env_Suma_Calkowita
            ' 
            colWartosc2.DataPropertyName = "Suma_Calkowita"
            colWartosc2.HeaderText = "Suma_Calkowita"
            colWartosc2.Name = "Env_Suma_Calkowita"
            colWartosc2.ReadOnly = True
            ' 
            ' Env_Waluta
            ' 
            colWartoscPierwotna.DataPropertyName = "Waluta"
            colWartoscPierwotna.HeaderText = "Waluta"
            colWartoscPierwotna.Name = "Env_Waluta"
            colWartoscPierwotna.ReadOnly = True
            ' 
            ' TabPage2
            ' 
            TabPage2.Controls.Add(PanelLog)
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
            PanelLog.Anchor = AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
            PanelLog.Controls.Add(btn_FlushLog)
            PanelLog.Controls.Add(btnGetLog)
            PanelLog.Location = New Point(6, 467)
            PanelLog.Name = "Panel4"
            PanelLog.Size = New Size(649, 46)
            PanelLog.TabIndex = 3
            ' 
            ' IconButton3
            ' 
            btn_FlushLog.IconChar = FontAwesome.Sharp.IconChar.TrashCan
            btn_FlushLog.IconColor = Color.Black
            btn_FlushLog.IconFont = FontAwesome.Sharp.IconFont.Auto
            btn_FlushLog.IconSize = 26
            btn_FlushLog.ImageAlign = ContentAlignment.BottomCenter
            btn_FlushLog.Location = New Point(0, 5)
            btn_FlushLog.Name = "IconButton3"
            btn_FlushLog.Size = New Size(36, 36)
            btn_FlushLog.TabIndex = 3
            btn_FlushLog.TextImageRelation = TextImageRelation.ImageBeforeText
            ToolTip1.SetToolTip(btn_FlushLog, "Anuluj aktualizację")
            btn_FlushLog.UseVisualStyleBackColor = True
            ' 
            ' IconButton4
            ' 
            btnGetLog.IconChar = FontAwesome.Sharp.IconChar.RotateRight
            btnGetLog.IconColor = Color.Black
            btnGetLog.IconFont = FontAwesome.Sharp.IconFont.Auto
            btnGetLog.IconSize = 32
            btnGetLog.ImageAlign = ContentAlignment.TopCenter
            btnGetLog.Location = New Point(42, 5)
            btnGetLog.Name = "IconButton4"
            btnGetLog.Size = New Size(36, 36)
            btnGetLog.TabIndex = 4
            btnGetLog.TextImageRelation = TextImageRelation.ImageBeforeText
            ToolTip1.SetToolTip(btnGetLog, "Anuluj aktualizację")
            btnGetLog.UseVisualStyleBackColor = True
            ' 
            ' TextBox1
            ' 
            txtLogFile.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
            txtLogFile.Location = New Point(6, 6)
            txtLogFile.Multiline = True
            txtLogFile.Name = "TextBox1"
            txtLogFile.ReadOnly = True
            txtLogFile.ScrollBars = ScrollBars.Vertical
            txtLogFile.Size = New Size(909, 455)
            txtLogFile.TabIndex = 0
            ' 
            ' MenuStrip1
            ' 
            MenuStrip1.ImageScalingSize = New Size(20, 20)
            MenuStrip1.Items.AddRange(New ToolStripItem() {ProfileToolStripMenuItem, ToolStripMenuItem1, HelpToolStripMenuItem})
            MenuStrip1.Location = New Point(0, 0)
            MenuStrip1.Name = "MenuStrip1"
            MenuStrip1.Size = New Size(950, 24)
            MenuStrip1.TabIndex = 1
            MenuStrip1.Text = "MenuStrip1"
            ' 
            ' PlikToolStripMenuItem
            ' 
            ProfileToolStripMenuItem.DropDownItems.AddRange(New ToolStripItem() {NowyToolStripMenuItem, ProfileManagerMenuItem, ToolStripSeparator1})
            ProfileToolStripMenuItem.Name = "PlikToolStripMenuItem"
            ProfileToolStripMenuItem.Size = New Size(53, 20)
            ProfileToolStripMenuItem.Text = "File"
            ' 
            ' DodajNowąLicencjeToolStripMenuItem
            ' 
            NowyToolStripMenuItem.Name = "DodajNowąLicencjeToolStripMenuItem"
            NowyToolStripMenuItem.Size = New Size(155, 22)
            NowyToolStripMenuItem.Text = "Dodaj nową licencje"
            ' 
            ' ImportToolStripMenuItem
            ' 
            ProfileManagerMenuItem.Name = "ImportToolStripMenuItem"
            ProfileManagerMenuItem.Size = New Size(155, 22)
            ProfileManagerMenuItem.Text = "Otwórz"
            ' 
            ' ToolStripSeparator1
            ' 
            ToolStripSeparator1.Name = "ToolStripSeparator1"
            ToolStripSeparator1.Size = New Size(152, 6)
            ' 
            ' ToolStripTextBox1
            ' 
            ToolStripMenuItem1.DropDownItems.AddRange(New ToolStripItem() {DatabseMenuItem, GeneralSettingsMenuItem, TemplatesMenuItem, EmailSettingsMenuItem, SMSSettingsMenuItem, SchedulerMenuItem, PasswordMenuItem})
            ToolStripMenuItem1.Name = "ToolStripTextBox1"
            ToolStripMenuItem1.Size = New Size(76, 20)
            ToolStripMenuItem1.Text = "Narzędzia"
            ' 
            ' MigrujToolStripMenuItem
            ' 
            DatabseMenuItem.Name = "MigrujToolStripMenuItem"
            DatabseMenuItem.Size = New Size(188, 22)
            DatabseMenuItem.Text = "Migruj"
            ' 
            ' KopiaZapasowaToolStripMenuItem
            ' 
            GeneralSettingsMenuItem.Name = "KopiaZapasowaToolStripMenuItem"
            GeneralSettingsMenuItem.Size = New Size(188, 22)
            GeneralSettingsMenuItem.Text = "Kopia zapasowa"
            ' 
            ' InstrukcjaProgramuToolStripMenuItem
            ' 
            TemplatesMenuItem.Name = "InstrukcjaProgramuToolStripMenuItem"
            TemplatesMenuItem.Size = New Size(188, 22)
            TemplatesMenuItem.Text = "Instrukcja programu"
            ' 
            ' WindowsTaskToolStripMenuItem
            ' 
            EmailSettingsMenuItem.Name = "WindowsTaskToolStripMenuItem"
            EmailSettingsMenuItem.Size = New Size(188, 22)
            EmailSettingsMenuItem.Text = "Windows Task"
            ' 
            ' PolskiToolStripMenuItem
            ' 
            SMSSettingsMenuItem.Name = "PolskiToolStripMenuItem"
            SMSSettingsMenuItem.Size = New Size(188, 22)
            SMSSettingsMenuItem.Text = "Polski"
            ' 
            ' EnglishToolStripMenuItem
            ' 
            SchedulerMenuItem.Name = "EnglishToolStripMenuItem"
            SchedulerMenuItem.Size = New Size(188, 22)
            SchedulerMenuItem.Text = "Angielski"
            ' 
            ' WebbrowserToolStripMenuItem5
            ' 
            PasswordMenuItem.Name = "WebbrowserToolStripMenuItem5"
            PasswordMenuItem.Size = New Size(188, 22)
            PasswordMenuItem.Text = "Webbrowser"
            ' 
            ' InformacjeProgramuToolStripMenuItem
            ' 
            HelpToolStripMenuItem.DropDownItems.AddRange(New ToolStripItem() {IndexToolStripMenuItem, TematyPomocyToolStripMenuItem, toolStripSeparator5, AktualizacjaMenuItem, LicencjaToolStripMenuItem, AboutToolStripMenuItem})
            HelpToolStripMenuItem.Name = "InformacjeProgramuToolStripMenuItem"
            HelpToolStripMenuItem.Size = New Size(57, 20)
            HelpToolStripMenuItem.Text = "Help"
            ' 
            ' OProgramieToolStripMenuItem
            ' 
            IndexToolStripMenuItem.Name = "OProgramieToolStripMenuItem"
            IndexToolStripMenuItem.Size = New Size(185, 22)
            IndexToolStripMenuItem.Text = "O programie"
            ' 
            ' SprawdzackualizacjeToolStripMenuItem
            ' 
            TematyPomocyToolStripMenuItem.Name = "SprawdzackualizacjeToolStripMenuItem"
            TematyPomocyToolStripMenuItem.Size = New Size(185, 22)
            TematyPomocyToolStripMenuItem.Text = "Sprawdz aktualizacje"
            ' 
            ' ToolStripSeparator3
            ' 
            toolStripSeparator5.Name = "ToolStripSeparator3"
            toolStripSeparator5.Size = New Size(182, 6)
            ' 
            ' SprawdzUaktualnijToolStripMenuItem
            ' 
            AktualizacjaMenuItem.Name = "SprawdzUaktualnijToolStripMenuItem"
            AktualizacjaMenuItem.Size = New Size(185, 22)
            AktualizacjaMenuItem.Text = "Sprawdz i Uaktualnij"
            ' 
            ' ZapiszObecnyProgramToolStripMenuItem
            ' 
            LicencjaToolStripMenuItem.Name = "ZapiszObecnyProgramToolStripMenuItem"
            LicencjaToolStripMenuItem.Size = New Size(185, 22)
            LicencjaToolStripMenuItem.Text = "Zapisz obecny program"
            ' 
            ' PrzywróćToolStripMenuItem
            ' 
            AboutToolStripMenuItem.Name = "PrzywróćToolStripMenuItem"
            AboutToolStripMenuItem.Size = New Size(185, 22)
            AboutToolStripMenuItem.Text = "Przywróć poprzedni program"
            ' 
            ' LblJezyk
            ' 
            lblProfile.Anchor = AnchorStyles.Top Or AnchorStyles.Right
            lblProfile.Location = New Point(734, 121)
            lblProfile.Name = "LblJezyk"
            lblProfile.Size = New Size(200, 13)
            lblProfile.TabIndex = 2
            lblProfile.Text = "Jezyk"
            lblProfile.TextAlign = ContentAlignment.MiddleRight
            ' 
            ' BW_Get_Detail_License_App
            ' 
            bgSendNow.WorkerReportsProgress = True
            bgSendNow.WorkerSupportsCancellation = True
            ' 
            ' BW_Refresh_Data_Licence_All_App
            ' 
            bgSendSelected.WorkerReportsProgress = True
            bgSendSelected.WorkerSupportsCancellation = True
            ' 
            ' Panel5
            ' 
            Panel.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
            Panel.AutoSize = True
            Panel.BackColor = Color.DarkOrange
            Panel.Controls.Add(Label18)
            Panel.Controls.Add(Label17)
            Panel.Controls.Add(PictureBox1)
            Panel.Location = New Point(-14, 25)
            Panel.Name = "Panel5"
            Panel.Size = New Size(976, 78)
            Panel.TabIndex = 3
            ' 
            ' Lbl_SHOW_Error_Message
            ' 
            Label18.AutoSize = True
            Label18.Font = New Font("Segoe UI", 12F, FontStyle.Regular, GraphicsUnit.Point, CByte(238))
            Label18.ForeColor = Color.White
            Label18.Location = New Point(97, 46)
            Label18.Name = "Lbl_SHOW_Error_Message"
            Label18.Size = New Size(420, 20)
            Label18.TabIndex = 2
            Label18.Text = "Invalid license or lack of Internet on this PC. Is there no Internet?"
            ' 
            ' Label23
            ' 
            Label17.AutoSize = True
            Label17.Font = New Font("Tahoma", 27.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(238))
            Label17.ForeColor = Color.White
            Label17.Location = New Point(92, 3)
            Label17.Name = "Label23"
            Label17.Size = New Size(171, 45)
            Label17.TabIndex = 1
            Label17.Text = "Cysatra™"
            ' 
            ' PictureBox2
            ' 
            PictureBox1.Image = My.Resources.Resources.ALERT
            PictureBox1.Location = New Point(27, 10)
            PictureBox1.Name = "PictureBox2"
            PictureBox1.Size = New Size(60, 60)
            PictureBox1.SizeMode = PictureBoxSizeMode.StretchImage
            PictureBox1.TabIndex = 0
            PictureBox1.TabStop = False
            ' 
            ' BW_Refresh_Env
            ' 
            bgGetSMSStatus.WorkerReportsProgress = True
            bgGetSMSStatus.WorkerSupportsCancellation = True
            ' 
            ' LicenseInfo_Timer
            ' 
            UpdateCheck.Interval = 5000
            ' 
            ' CheckBoxColumn
            ' 
            Checked.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
            Checked.FalseValue = "Off"
            Checked.HeaderText = "Akcja"
            Checked.IndeterminateValue = "Off"
            Checked.Name = "CheckBoxColumn"
            Checked.Resizable = DataGridViewTriState.[False]
            Checked.TrueValue = "On"
            Checked.Width = 20
            ' 
            ' DataGridViewTextBoxColumn32
            ' 
            colId.DataPropertyName = "ID"
            colId.HeaderText = "ID"
            colId.Name = "DataGridViewTextBoxColumn32"
            colId.Visible = False
            ' 
            ' DataGridViewTextBoxColumn36
            ' 
            colDataWystawienia.DataPropertyName = "Nazwa"
            colDataWystawienia.HeaderText = "Nazwa"
            colDataWystawienia.Name = "DataGridViewTextBoxColumn36"
            ' 
            ' DataGridViewTextBoxColumn11
            ' 
            colTerminPlatnosci.DataPropertyName = "Vat_Suma"
            colTerminPlatnosci.HeaderText = "Vat_Suma"
            colTerminPlatnosci.Name = "DataGridViewTextBoxColumn11"
            ' 
            ' DataGridViewTextBoxColumn5
            ' 
            colNumer.DataPropertyName = "STATUS_wiadomość"
            colNumer.HeaderText = "STATUS_wiadomość"
            colNumer.Name = "DataGridViewTextBoxColumn5"
            ' 
            ' NazwaCol
            ' 
            colKlient.DataPropertyName = "Id_Env"
            colKlient.HeaderText = "Id_Env"
            colKlient.Name = "NazwaCol"
            ' 
            ' URL
            ' 
            colEmail.DataPropertyName = "Opis_Licencji"
            colEmail.HeaderText = "Opis_Licencji"
            colEmail.Name = "URL"
            ' 
            ' DataOstatniegoOdświeżeniaStatusu
            ' 
            colTelefon.DataPropertyName = "Data_Ostatniego_Odswiezenia_Statusu"
            colTelefon.HeaderText = "Data_Ostatniego_Odswiezenia_Statusu"
            colTelefon.Name = "DataOstatniegoOdświeżeniaStatusu"
            ' 
            ' STATUS
            ' 
            colSpoznienie.DataPropertyName = "STATUS"
            colSpoznienie.HeaderText = "STATUS"
            colSpoznienie.Name = "STATUS"
            ' 
            ' DataWygasniecia
            ' 
            colDopuszczalne.DataPropertyName = "Data_Wygasnia"
            colDopuszczalne.HeaderText = "Data_Wygasnia"
            colDopuszczalne.Name = "DataWygasniecia"
            ' 
            ' TYP
            ' 
            colDoSplaty.DataPropertyName = "Info_Typ"
            colDoSplaty.HeaderText = "Info_Typ"
            colDoSplaty.Name = "TYP"
            ' 
            ' STATUS_wiadomość
            ' 
            colWartosc.DataPropertyName = "Suma_Calkowita"
            colWartosc.HeaderText = "Suma_Calkowita"
            colWartosc.Name = "STATUS_wiadomość"
            ' 
            ' Plan_Subskrypcji
            ' 
            colDoSplatyWaluta.DataPropertyName = "Plan_Subskrypcji"
            DataGridViewCellStyle4.Alignment = DataGridViewContentAlignment.MiddleRight
            colDoSplatyWaluta.DefaultCellStyle = DataGridViewCellStyle4
            colDoSplatyWaluta.FillWeight = 95F
            colDoSplatyWaluta.HeaderText = "Plan_Subskrypcji"
            colDoSplatyWaluta.Name = "Plan_Subskrypcji"
            colDoSplatyWaluta.Visible = False
            ' 
            ' Wszplan
            ' 
            colWartoscWaluta.DataPropertyName = "Version"
            DataGridViewCellStyle5.Alignment = DataGridViewContentAlignment.MiddleRight
            colWartoscWaluta.DefaultCellStyle = DataGridViewCellStyle5
            colWartoscWaluta.FillWeight = 95F
            colWartoscWaluta.HeaderText = "Version"
            colWartoscWaluta.Name = "Wszplan"
            colWartoscWaluta.Visible = False
            ' 
            ' STATUS_Nr_Subskrypcji
            ' 
            colOdsetki.DataPropertyName = "Numer_Subskrypcji"
            DataGridViewCellStyle6.Alignment = DataGridViewContentAlignment.MiddleRight
            colOdsetki.DefaultCellStyle = DataGridViewCellStyle6
            colOdsetki.HeaderText = "Numer_Subskrypcji"
            colOdsetki.Name = "STATUS_Nr_Subskrypcji"
            colOdsetki.Visible = False
            ' 
            ' Env_Pozostala_liczba_miesiecy
            ' 
            colWaluta.DataPropertyName = "Pozostala_liczba_miesiecy"
            DataGridViewCellStyle1.Alignment = DataGridViewContentAlignment.MiddleCenter
            colWaluta.DefaultCellStyle = DataGridViewCellStyle1
            colWaluta.FillWeight = 50F
            colWaluta.HeaderText = "Pozostala_liczba_miesiecy"
            colWaluta.Name = "Env_Pozostala_liczba_miesiecy"
            colWaluta.Visible = False
            ' 
            ' Env_Pozostala_liczba_miesięcy_do_końca_env
            ' 
            colOstatnieEmail.DataPropertyName = "Pozostala_liczba_miesiecy_pozostala"
            colOstatnieEmail.FillWeight = 80F
            colOstatnieEmail.HeaderText = "Pozostala_liczba_miesiecy_pozostala"
            colOstatnieEmail.Name = "Env_Pozostala_liczba_miesięcy_do_końca_env"
            colOstatnieEmail.Visible = False
            ' 
            ' DataGridViewTextBoxColumn22
            ' 
            colOstatniSMS.DataPropertyName = "poz_liczba_miesiecy_svgv"
            colOstatniSMS.FillWeight = 80F
            colOstatniSMS.HeaderText = "poz_liczba_miesiecy_svgv"
            colOstatniSMS.Name = "DataGridViewTextBoxColumn22"
            colOstatniSMS.Visible = False
            ' 
            ' MainForm
            ' 
            AutoScaleMode = AutoScaleMode.None
            ClientSize = New Size(950, 681)
            Controls.Add(Panel)
            Controls.Add(lblProfile)
            Controls.Add(TabControl1)
            Controls.Add(MenuStrip1)
            Icon = CType(resources.GetObject("$this.Icon"), Icon)
            MainMenuStrip = MenuStrip1
            MinimumSize = New Size(966, 720)
            Name = "MainForm"
            SizeGripStyle = SizeGripStyle.Show
            StartPosition = FormStartPosition.CenterScreen
            Text = "Cysatra™"
            TabControl1.ResumeLayout(False)
            TabPage5.ResumeLayout(False)
            TabPage5.PerformLayout()
            panelSummary.ResumeLayout(False)
            CType(numFilterOverdueTo, ComponentModel.ISupportInitialize).EndInit()
            CType(numFilterOverdueFrom, ComponentModel.ISupportInitialize).EndInit()
            PanelNaleznosci.ResumeLayout(False)
            cmsSend.ResumeLayout(False)
            CType(dgNaleznosci, ComponentModel.ISupportInitialize).EndInit()
            menuNaleznosci.ResumeLayout(False)
            TabPage6.ResumeLayout(False)
            TabPage6.PerformLayout()
            PanelHistory.ResumeLayout(False)
            CType(dgHistoria, ComponentModel.ISupportInitialize).EndInit()
            TabPage2.ResumeLayout(False)
            TabPage2.PerformLayout()
            PanelLog.ResumeLayout(False)
            MenuStrip1.ResumeLayout(False)
            MenuStrip1.PerformLayout()
            Panel.ResumeLayout(False)
            Panel.PerformLayout()
            CType(PictureBox1, ComponentModel.ISupportInitialize).EndInit()
            ResumeLayout(False)
            PerformLayout()
        End Sub

    End Class
End Namespace
