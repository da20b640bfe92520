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
            TabControl = New TabControl()
            TabPage1 = New TabPage()
            Panel1 = New Panel()
            Label1 = New Label()
            Label6 = New Label()
            Label5 = New Label()
            Label4 = New Label()
            IconButton1 = New FontAwesome.Sharp.IconButton()
            TB_Waluta = New TextBox()
            Label19 = New Label()
            NCena = New NumericUpDown()
            NVat = New NumericUpDown()
            Label7 = New Label()
            DTPData_Pozyskania = New DateTimePicker()
            DTPData_Wygasniecia = New DateTimePicker()
            Label22 = New Label()
            CB_Rodzaj_Env = New ComboBox()
            Label18 = New Label()
            Panel2 = New Panel()
            IBtAktualizujDane = New FontAwesome.Sharp.IconButton()
            IBtAnulujModyfikacje = New FontAwesome.Sharp.IconButton()
            BtEnvCommand = New SplitButton.SplitButton()
            CMS_EnvCommand = New ContextMenuStrip(components)
            Zapisz = New ToolStripMenuItem()
            Kopiuj = New ToolStripMenuItem()
            Lookup = New ToolStripMenuItem()
            Notification = New ToolStripMenuItem()
            LblStatus = New Label()
            Dgv_Wszystkie_Licencje = New DataGridView()
            CMS_Dgv_Wszystkie_Licencje = New ContextMenuStrip(components)
            DziałańToolStripMenuItem = New ToolStripMenuItem()
            ToolStripSeparator4 = New ToolStripSeparator()
            NazwaToolStripMenuItem = New ToolStripMenuItem()
            NumerLicencjiToolStripMenuItem = New ToolStripMenuItem()
            URLToolStripMenuItem = New ToolStripMenuItem()
            ToolStripSeparator2 = New ToolStripSeparator()
            TYPToolStripMenuItem = New ToolStripMenuItem()
            StatusToolStripMenuItem = New ToolStripMenuItem()
            TabPage3 = New TabPage()
            Panel3 = New Panel()
            RodzajSubskrypcjiIconButt = New FontAwesome.Sharp.IconButton()
            RodzajLicencjiIconButton = New FontAwesome.Sharp.IconButton()
            IconButton2 = New FontAwesome.Sharp.IconButton()
            Tb_Wyszukaj_Tylko_Env = New TextBox()
            Label9 = New Label()
            Button1 = New Button()
            CB_Wybierz_Typ_Env = New ComboBox()
            Label3 = New Label()
            Dtp_Data_Wygasniecia = New DateTimePicker()
            Label2 = New Label()
            Dtp_Data_Pozyskania = New DateTimePicker()
            Label21 = New Label()
            Label14 = New Label()
            Dgv_Envs = New DataGridView()
            Env_Pozostala_Liczba_Dni = New DataGridViewTextBoxColumn()
            Env_Numer_Licencji = New DataGridViewTextBoxColumn()
            Env_Data_PozyskanialIcz = New DataGridViewTextBoxColumn()
            Env_Data_Wygasnia = New DataGridViewTextBoxColumn()
            Env_AppVer = New DataGridViewTextBoxColumn()
            Env_Id_Env = New DataGridViewTextBoxColumn()
            Env_VAT_Suma = New DataGridViewTextBoxColumn()
            Env_Cena_Bez_Vat = New DataGridViewTextBoxColumn()
            Env_Suma_Calkowita = New DataGridViewTextBoxColumn()
            Env_Waluta = New DataGridViewTextBoxColumn()
            TabPage2 = New TabPage()
            Panel4 = New Panel()
            IconButton3 = New FontAwesome.Sharp.IconButton()
            IconButton4 = New FontAwesome.Sharp.IconButton()
            TextBox1 = New TextBox()
            MenuStrip1 = New MenuStrip()
            PlikToolStripMenuItem = New ToolStripMenuItem()
            DodajNowąLicencjeToolStripMenuItem = New ToolStripMenuItem()
            ImportToolStripMenuItem = New ToolStripMenuItem()
            ToolStripSeparator1 = New ToolStripSeparator()
            ToolStripTextBox1 = New ToolStripMenuItem()
            MigrujToolStripMenuItem = New ToolStripMenuItem()
            KopiaZapasowaToolStripMenuItem = New ToolStripMenuItem()
            InstrukcjaProgramuToolStripMenuItem = New ToolStripMenuItem()
            WindowsTaskToolStripMenuItem = New ToolStripMenuItem()
            PolskiToolStripMenuItem = New ToolStripMenuItem()
            EnglishToolStripMenuItem = New ToolStripMenuItem()
            WebbrowserToolStripMenuItem5 = New ToolStripMenuItem()
            InformacjeProgramuToolStripMenuItem = New ToolStripMenuItem()
            OProgramieToolStripMenuItem = New ToolStripMenuItem()
            SprawdzackualizacjeToolStripMenuItem = New ToolStripMenuItem()
            ToolStripSeparator3 = New ToolStripSeparator()
            SprawdzUaktualnijToolStripMenuItem = New ToolStripMenuItem()
            ZapiszObecnyProgramToolStripMenuItem = New ToolStripMenuItem()
            PrzywróćToolStripMenuItem = New ToolStripMenuItem()
            LblJezyk = New Label()
            BW_Get_Detail_License_App = New System.ComponentModel.BackgroundWorker()
            BW_Refresh_Data_Licence_All_App = New System.ComponentModel.BackgroundWorker()
            Panel5 = New Panel()
            Lbl_SHOW_Error_Message = New Label()
            Label23 = New Label()
            PictureBox2 = New PictureBox()
            BW_Refresh_Env = New System.ComponentModel.BackgroundWorker()
            BW_Get_Cities_Countries = New System.ComponentModel.BackgroundWorker()
            LicenseInfo_Timer = New Timer(components)
            ToolTipInfo = New ToolTip(components)
            CheckBoxColumn = New DataGridViewCheckBoxColumn()
            DataGridViewTextBoxColumn32 = New DataGridViewTextBoxColumn()
            DataGridViewTextBoxColumn36 = New DataGridViewTextBoxColumn()
            DataGridViewTextBoxColumn11 = New DataGridViewTextBoxColumn()
            DataGridViewTextBoxColumn5 = New DataGridViewTextBoxColumn()
            NazwaCol = New DataGridViewTextBoxColumn()
            URL = New DataGridViewTextBoxColumn()
            DataOstatniegoOdświeżeniaStatusu = New DataGridViewTextBoxColumn()
            STATUS = New DataGridViewTextBoxColumn()
            DataWygasniecia = New DataGridViewTextBoxColumn()
            TYP = New DataGridViewTextBoxColumn()
            STATUS_wiadomość = New DataGridViewTextBoxColumn()
            Plan_Subskrypcji = New DataGridViewTextBoxColumn()
            Wszplan = New DataGridViewTextBoxColumn()
            STATUS_Nr_Subskrypcji = New DataGridViewTextBoxColumn()
            Env_Pozostala_liczba_miesiecy = New DataGridViewTextBoxColumn()
            Env_Pozostala_liczba_miesięcy_do_końca_env = New DataGridViewTextBoxColumn()
            DataGridViewTextBoxColumn22 = New DataGridViewTextBoxColumn()
            TabControl.SuspendLayout()
            TabPage1.SuspendLayout()
            Panel1.SuspendLayout()
            CType(NCena, ComponentModel.ISupportInitialize).BeginInit()
            CType(NVat, ComponentModel.ISupportInitialize).BeginInit()
            Panel2.SuspendLayout()
            CMS_EnvCommand.SuspendLayout()
            CType(Dgv_Wszystkie_Licencje, ComponentModel.ISupportInitialize).BeginInit()
            CMS_Dgv_Wszystkie_Licencje.SuspendLayout()
            TabPage3.SuspendLayout()
            Panel3.SuspendLayout()
            CType(Dgv_Envs, ComponentModel.ISupportInitialize).BeginInit()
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
            TabPage1.Controls.Add(Panel1)
            TabPage1.Controls.Add(IconButton1)
            TabPage1.Controls.Add(TB_Waluta)
            TabPage1.Controls.Add(Label19)
            TabPage1.Controls.Add(NCena)
            TabPage1.Controls.Add(NVat)
            TabPage1.Controls.Add(Label7)
            TabPage1.Controls.Add(DTPData_Pozyskania)
            TabPage1.Controls.Add(DTPData_Wygasniecia)
            TabPage1.Controls.Add(Label22)
            TabPage1.Controls.Add(CB_Rodzaj_Env)
            TabPage1.Controls.Add(Label18)
            TabPage1.Controls.Add(Panel2)
            TabPage1.Controls.Add(LblStatus)
            TabPage1.Controls.Add(Dgv_Wszystkie_Licencje)
            TabPage1.Location = New Point(4, 34)
            TabPage1.Name = "TabPage1"
            TabPage1.Padding = New Padding(3)
            TabPage1.Size = New Size(921, 519)
            TabPage1.TabIndex = 4
            TabPage1.Text = "TabPage4"
            TabPage1.UseVisualStyleBackColor = True
            ' 
            ' Panel1
            ' 
            Panel1.Anchor = AnchorStyles.Left Or AnchorStyles.Right
            Panel1.AutoScroll = True
            Panel1.BackColor = SystemColors.AppWorkspace
            Panel1.Controls.Add(Label1)
            Panel1.Controls.Add(Label6)
            Panel1.Controls.Add(Label5)
            Panel1.Controls.Add(Label4)
            Panel1.Location = New Point(6, 438)
            Panel1.Name = "Panel1"
            Panel1.Size = New Size(909, 22)
            Panel1.TabIndex = 26
            ' 
            ' Label1
            ' 
            Label1.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
            Label1.AutoEllipsis = True
            Label1.BackColor = SystemColors.Control
            Label1.FlatStyle = FlatStyle.Flat
            Label1.Location = New Point(823, 2)
            Label1.Name = "Label1"
            Label1.Size = New Size(78, 18)
            Label1.TabIndex = 32
            Label1.Text = "___"
            Label1.TextAlign = ContentAlignment.MiddleRight
            ToolTipInfo.SetToolTip(Label1, "Miesiące")
            ' 
            ' Label6
            ' 
            Label6.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
            Label6.AutoEllipsis = True
            Label6.BackColor = SystemColors.Control
            Label6.FlatStyle = FlatStyle.Flat
            Label6.Location = New Point(744, 2)
            Label6.Name = "Label6"
            Label6.Size = New Size(78, 18)
            Label6.TabIndex = 31
            Label6.Text = "___"
            Label6.TextAlign = ContentAlignment.MiddleRight
            ToolTipInfo.SetToolTip(Label6, "Miesiące")
            ' 
            ' Label5
            ' 
            Label5.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
            Label5.AutoEllipsis = True
            Label5.BackColor = SystemColors.Control
            Label5.FlatStyle = FlatStyle.Flat
            Label5.Location = New Point(586, 2)
            Label5.Name = "Label5"
            Label5.Size = New Size(78, 18)
            Label5.TabIndex = 30
            Label5.Text = "___"
            Label5.TextAlign = ContentAlignment.MiddleRight
            ToolTipInfo.SetToolTip(Label5, "Miesiące")
            ' 
            ' Label4
            ' 
            Label4.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
            Label4.AutoEllipsis = True
            Label4.BackColor = SystemColors.Control
            Label4.FlatStyle = FlatStyle.Flat
            Label4.Location = New Point(665, 2)
            Label4.Name = "Label4"
            Label4.Size = New Size(78, 18)
            Label4.TabIndex = 29
            Label4.Text = "___"
            Label4.TextAlign = ContentAlignment.MiddleRight
            ToolTipInfo.SetToolTip(Label4, "Miesiące")
            ' 
            ' IconButton1
            ' 
            IconButton1.IconChar = FontAwesome.Sharp.IconChar.Filter
            IconButton1.IconColor = Color.Black
            IconButton1.IconFont = FontAwesome.Sharp.IconFont.Auto
            IconButton1.IconSize = 32
            IconButton1.ImageAlign = ContentAlignment.BottomCenter
            IconButton1.Location = New Point(488, 7)
            IconButton1.Name = "IconButton1"
            IconButton1.Size = New Size(48, 48)
            IconButton1.TabIndex = 24
            IconButton1.TextImageRelation = TextImageRelation.ImageBeforeText
            ToolTipInfo.SetToolTip(IconButton1, "Wyszukuj licencje z dowolnego miejsca")
            IconButton1.UseVisualStyleBackColor = True
            ' 
            ' TB_Waluta
            ' 
            TB_Waluta.Location = New Point(130, 34)
            TB_Waluta.Name = "TB_Waluta"
            TB_Waluta.Size = New Size(352, 20)
            TB_Waluta.TabIndex = 5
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
            ' NCena
            ' 
            NCena.Location = New Point(441, 8)
            NCena.Maximum = New Decimal(New Integer() {10000000, 0, 0, 0})
            NCena.Name = "NCena"
            NCena.Size = New Size(41, 20)
            NCena.TabIndex = 4
            NCena.TextAlign = HorizontalAlignment.Center
            NCena.Value = New Decimal(New Integer() {999, 0, 0, 0})
            ' 
            ' NVat
            ' 
            NVat.Location = New Point(376, 8)
            NVat.Minimum = New Decimal(New Integer() {999, 0, 0, Integer.MinValue})
            NVat.Name = "NVat"
            NVat.Size = New Size(41, 20)
            NVat.TabIndex = 3
            NVat.TextAlign = HorizontalAlignment.Center
            NVat.Value = New Decimal(New Integer() {999, 0, 0, Integer.MinValue})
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
            ' DTPData_Pozyskania
            ' 
            DTPData_Pozyskania.CustomFormat = "dd/MM/yyyy"
            DTPData_Pozyskania.Format = DateTimePickerFormat.Custom
            DTPData_Pozyskania.Location = New Point(199, 8)
            DTPData_Pozyskania.Name = "DTPData_Pozyskania"
            DTPData_Pozyskania.Size = New Size(93, 20)
            DTPData_Pozyskania.TabIndex = 2
            DTPData_Pozyskania.Value = New Date(2021, 11, 12, 0, 0, 0, 0)
            ' 
            ' DTPData_Wygasniecia
            ' 
            DTPData_Wygasniecia.CustomFormat = "dd/MM/yyyy"
            DTPData_Wygasniecia.Format = DateTimePickerFormat.Custom
            DTPData_Wygasniecia.Location = New Point(88, 8)
            DTPData_Wygasniecia.Name = "DTPData_Wygasniecia"
            DTPData_Wygasniecia.Size = New Size(93, 20)
            DTPData_Wygasniecia.TabIndex = 1
            DTPData_Wygasniecia.Value = New Date(2021, 11, 12, 0, 0, 0, 0)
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
            ' CB_Rodzaj_Env
            ' 
            CB_Rodzaj_Env.Anchor = AnchorStyles.Top Or AnchorStyles.Right
            CB_Rodzaj_Env.DropDownStyle = ComboBoxStyle.DropDownList
            CB_Rodzaj_Env.FormattingEnabled = True
            CB_Rodzaj_Env.Items.AddRange(New Object() {"No Filter", "Officially Free Environments", "Physically Complete Environments", "Paid Environment"})
            CB_Rodzaj_Env.Location = New Point(721, 33)
            CB_Rodzaj_Env.Name = "CB_Rodzaj_Env"
            CB_Rodzaj_Env.Size = New Size(194, 21)
            CB_Rodzaj_Env.TabIndex = 7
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
            Panel2.Controls.Add(IBtAktualizujDane)
            Panel2.Controls.Add(IBtAnulujModyfikacje)
            Panel2.Controls.Add(BtEnvCommand)
            Panel2.Location = New Point(6, 467)
            Panel2.Name = "Panel2"
            Panel2.Size = New Size(649, 46)
            Panel2.TabIndex = 14
            ' 
            ' IBtAktualizujDane
            ' 
            IBtAktualizujDane.IconChar = FontAwesome.Sharp.IconChar.FileExcel
            IBtAktualizujDane.IconColor = Color.Black
            IBtAktualizujDane.IconFont = FontAwesome.Sharp.IconFont.Auto
            IBtAktualizujDane.IconSize = 24
            IBtAktualizujDane.ImageAlign = ContentAlignment.BottomCenter
            IBtAktualizujDane.Location = New Point(139, 5)
            IBtAktualizujDane.Name = "IBtAktualizujDane"
            IBtAktualizujDane.Size = New Size(36, 36)
            IBtAktualizujDane.TabIndex = 15
            IBtAktualizujDane.TextImageRelation = TextImageRelation.ImageBeforeText
            ToolTipInfo.SetToolTip(IBtAktualizujDane, "Aktualizuj wybrane dane Env")
            IBtAktualizujDane.UseVisualStyleBackColor = True
            ' 
            ' IBtAnulujModyfikacje
            ' 
            IBtAnulujModyfikacje.IconChar = FontAwesome.Sharp.IconChar.RotateRight
            IBtAnulujModyfikacje.IconColor = Color.Black
            IBtAnulujModyfikacje.IconFont = FontAwesome.Sharp.IconFont.Auto
            IBtAnulujModyfikacje.IconSize = 32
            IBtAnulujModyfikacje.ImageAlign = ContentAlignment.TopCenter
            IBtAnulujModyfikacje.Location = New Point(180, 5)
            IBtAnulujModyfikacje.Name = "IBtAnulujModyfikacje"
            IBtAnulujModyfikacje.Size = New Size(36, 36)
            IBtAnulujModyfikacje.TabIndex = 16
            IBtAnulujModyfikacje.TextImageRelation = TextImageRelation.ImageBeforeText
            ToolTipInfo.SetToolTip(IBtAnulujModyfikacje, "Anuluj aktualizację")
            IBtAnulujModyfikacje.UseVisualStyleBackColor = True
            ' 
            ' BtEnvCommand
            ' 
            BtEnvCommand.Anchor = AnchorStyles.None
            BtEnvCommand.ClickedImage = "clicked_BT_KOPIUJ"
            BtEnvCommand.ContextMenuStrip = CMS_EnvCommand
            BtEnvCommand.DisabledImage = "disable_BT_Edit_Download"
            BtEnvCommand.FocusedImage = "focused_BT_Edit_Download"
            BtEnvCommand.HoverImage = "hover_BT_Edit_Download"
            BtEnvCommand.ImageAlign = ContentAlignment.MiddleRight
            BtEnvCommand.ImageKey = "normal_BT_Edit_Download"
            BtEnvCommand.Location = New Point(0, 5)
            BtEnvCommand.Name = "BtEnvCommand"
            BtEnvCommand.NormalImage = "normal_BT_Edit_Download"
            BtEnvCommand.Size = New Size(134, 36)
            BtEnvCommand.TabIndex = 9
            BtEnvCommand.Text = "Akcje"
            BtEnvCommand.TextAlign = ContentAlignment.MiddleLeft
            BtEnvCommand.UseVisualStyleBackColor = True
            ' 
            ' CMS_EnvCommand
            ' 
            CMS_EnvCommand.ImageScalingSize = New Size(20, 20)
            CMS_EnvCommand.Items.AddRange(New ToolStripItem() {Zapisz, Kopiuj, Lookup, Notification})
            CMS_EnvCommand.Name = "CMS_EnvCommand"
            CMS_EnvCommand.Size = New Size(243, 92)
            ' 
            ' Zapisz
            ' 
            Zapisz.Name = "Zapisz"
            Zapisz.Size = New Size(242, 22)
            Zapisz.Text = "Zapisz Zmiany"
            ' 
            ' Kopiuj
            ' 
            Kopiuj.Name = "Kopiuj"
            Kopiuj.Size = New Size(242, 22)
            Kopiuj.Text = "Kopiuj"
            ' 
            ' Lookup
            ' 
            Lookup.Name = "Lookup"
            Lookup.Size = New Size(242, 22)
            Lookup.Text = "Zapytaj o dodatkowe informacje"
            ' 
            ' Notification
            ' 
            Notification.Name = "Notification"
            Notification.Size = New Size(242, 22)
            Notification.Text = "Powiadomienia"
            ' 
            ' LblStatus
            ' 
            LblStatus.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
            LblStatus.Font = New Font("Segoe UI", 12F, FontStyle.Bold, GraphicsUnit.Point, CByte(238))
            LblStatus.Location = New Point(815, 479)
            LblStatus.Name = "LblStatus"
            LblStatus.Size = New Size(100, 20)
            LblStatus.TabIndex = 9
            LblStatus.Text = "Status"
            LblStatus.TextAlign = ContentAlignment.MiddleRight
            ' 
            ' Dgv_Wszystkie_Licencje
            ' 
            Dgv_Wszystkie_Licencje.AllowUserToAddRows = False
            Dgv_Wszystkie_Licencje.AllowUserToDeleteRows = False
            Dgv_Wszystkie_Licencje.AllowUserToOrderColumns = True
            Dgv_Wszystkie_Licencje.AllowUserToResizeRows = False
            Dgv_Wszystkie_Licencje.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
            Dgv_Wszystkie_Licencje.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
            Dgv_Wszystkie_Licencje.BorderStyle = BorderStyle.None
            DataGridViewCellStyle45.Alignment = DataGridViewContentAlignment.MiddleLeft
            DataGridViewCellStyle45.BackColor = SystemColors.Control
            DataGridViewCellStyle45.Font = New Font("Segoe UI", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(238))
            DataGridViewCellStyle45.ForeColor = SystemColors.WindowText
            DataGridViewCellStyle45.SelectionBackColor = SystemColors.Highlight
            DataGridViewCellStyle45.SelectionForeColor = SystemColors.HighlightText
            DataGridViewCellStyle45.WrapMode = DataGridViewTriState.True
            Dgv_Wszystkie_Licencje.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle45
            Dgv_Wszystkie_Licencje.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
            Dgv_Wszystkie_Licencje.Columns.AddRange(New DataGridViewColumn() {CheckBoxColumn, DataGridViewTextBoxColumn32, DataGridViewTextBoxColumn36, DataGridViewTextBoxColumn11, DataGridViewTextBoxColumn5, NazwaCol, URL, DataOstatniegoOdświeżeniaStatusu, STATUS, DataWygasniecia, TYP, STATUS_wiadomość, Plan_Subskrypcji, Wszplan, STATUS_Nr_Subskrypcji, Env_Pozostala_liczba_miesiecy, Env_Pozostala_liczba_miesięcy_do_końca_env, DataGridViewTextBoxColumn22})
            DataGridViewCellStyle46.Alignment = DataGridViewContentAlignment.MiddleLeft
            DataGridViewCellStyle46.BackColor = SystemColors.Window
            DataGridViewCellStyle46.Font = New Font("Segoe UI", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(238))
            DataGridViewCellStyle46.ForeColor = SystemColors.ControlText
            DataGridViewCellStyle46.SelectionBackColor = SystemColors.Highlight
            DataGridViewCellStyle46.SelectionForeColor = SystemColors.HighlightText
            DataGridViewCellStyle46.WrapMode = DataGridViewTriState.False
            Dgv_Wszystkie_Licencje.DefaultCellStyle = DataGridViewCellStyle46
            Dgv_Wszystkie_Licencje.Location = New Point(6, 61)
            Dgv_Wszystkie_Licencje.Name = "Dgv_Wszystkie_Licencje"
            DataGridViewCellStyle47.Alignment = DataGridViewContentAlignment.MiddleLeft
            DataGridViewCellStyle47.BackColor = SystemColors.Control
            DataGridViewCellStyle47.Font = New Font("Segoe UI", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(238))
            DataGridViewCellStyle47.ForeColor = SystemColors.WindowText
            DataGridViewCellStyle47.SelectionBackColor = SystemColors.Highlight
            DataGridViewCellStyle47.SelectionForeColor = SystemColors.HighlightText
            DataGridViewCellStyle47.WrapMode = DataGridViewTriState.True
            Dgv_Wszystkie_Licencje.RowHeadersDefaultCellStyle = DataGridViewCellStyle47
            Dgv_Wszystkie_Licencje.RowHeadersVisible = False
            Dgv_Wszystkie_Licencje.RowTemplate.ContextMenuStrip = CMS_Dgv_Wszystkie_Licencje
            Dgv_Wszystkie_Licencje.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            Dgv_Wszystkie_Licencje.Size = New Size(909, 377)
            Dgv_Wszystkie_Licencje.StandardTab = True
            Dgv_Wszystkie_Licencje.TabIndex = 8
            ' 
            ' CMS_Dgv_Wszystkie_Licencje
            ' 
            CMS_Dgv_Wszystkie_Licencje.ImageScalingSize = New Size(20, 20)
            CMS_Dgv_Wszystkie_Licencje.Items.AddRange(New ToolStripItem() {DziałańToolStripMenuItem, ToolStripSeparator4, NazwaToolStripMenuItem, NumerLicencjiToolStripMenuItem, URLToolStripMenuItem, ToolStripSeparator2, TYPToolStripMenuItem, StatusToolStripMenuItem})
            CMS_Dgv_Wszystkie_Licencje.Name = "CMS_Dgv_Wszystkie_Licencje"
            CMS_Dgv_Wszystkie_Licencje.Size = New Size(243, 148)
            ' 
            ' DziałańToolStripMenuItem
            ' 
            DziałańToolStripMenuItem.Font = New Font("Segoe UI", 9F, FontStyle.Bold, GraphicsUnit.Point, CByte(238))
            DziałańToolStripMenuItem.Name = "DziałańToolStripMenuItem"
            DziałańToolStripMenuItem.Size = New Size(242, 22)
            DziałańToolStripMenuItem.Text = "___"
            ' 
            ' ToolStripSeparator4
            ' 
            ToolStripSeparator4.Name = "ToolStripSeparator4"
            ToolStripSeparator4.Size = New Size(239, 6)
            ' 
            ' NazwaToolStripMenuItem
            ' 
            NazwaToolStripMenuItem.Name = "NazwaToolStripMenuItem"
            NazwaToolStripMenuItem.Size = New Size(242, 22)
            NazwaToolStripMenuItem.Text = "Kopiuj"
            ' 
            ' NumerLicencjiToolStripMenuItem
            ' 
            NumerLicencjiToolStripMenuItem.Name = "NumerLicencjiToolStripMenuItem"
            NumerLicencjiToolStripMenuItem.Size = New Size(242, 22)
            NumerLicencjiToolStripMenuItem.Text = "Zapytaj o dodatkowe informacje"
            ' 
            ' URLToolStripMenuItem
            ' 
            URLToolStripMenuItem.Name = "URLToolStripMenuItem"
            URLToolStripMenuItem.Size = New Size(242, 22)
            URLToolStripMenuItem.Text = "Powiadomienia"
            ' 
            ' ToolStripSeparator2
            ' 
            ToolStripSeparator2.Name = "ToolStripSeparator2"
            ToolStripSeparator2.Size = New Size(239, 6)
            ' 
            ' TYPToolStripMenuItem
            ' 
            TYPToolStripMenuItem.Name = "TYPToolStripMenuItem"
            TYPToolStripMenuItem.Size = New Size(242, 22)
            TYPToolStripMenuItem.Text = "Edycja środowiska"
            ' 
            ' StatusToolStripMenuItem
            ' 
            StatusToolStripMenuItem.Name = "StatusToolStripMenuItem"
            StatusToolStripMenuItem.Size = New Size(242, 22)
            StatusToolStripMenuItem.Text = "Status"
            ' 
            ' TabPage3
            ' 
            TabPage3.Controls.Add(Panel3)
            TabPage3.Controls.Add(Tb_Wyszukaj_Tylko_Env)
            TabPage3.Controls.Add(Label9)
            TabPage3.Controls.Add(Button1)
            TabPage3.Controls.Add(CB_Wybierz_Typ_Env)
            TabPage3.Controls.Add(Label3)
            TabPage3.Controls.Add(Dtp_Data_Wygasniecia)
            TabPage3.Controls.Add(Label2)
            TabPage3.Controls.Add(Dtp_Data_Pozyskania)
            TabPage3.Controls.Add(Label21)
            TabPage3.Controls.Add(Label14)
            TabPage3.Controls.Add(Dgv_Envs)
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
            Panel3.Controls.Add(RodzajSubskrypcjiIconButt)
            Panel3.Controls.Add(RodzajLicencjiIconButton)
            Panel3.Controls.Add(IconButton2)
            Panel3.Location = New Point(6, 467)
            Panel3.Name = "Panel3"
            Panel3.Size = New Size(649, 46)
            Panel3.TabIndex = 22
            ' 
            ' RodzajSubskrypcjiIconButt
            ' 
            RodzajSubskrypcjiIconButt.IconChar = FontAwesome.Sharp.IconChar.FileExcel
            RodzajSubskrypcjiIconButt.IconColor = Color.Black
            RodzajSubskrypcjiIconButt.IconFont = FontAwesome.Sharp.IconFont.Auto
            RodzajSubskrypcjiIconButt.IconSize = 24
            RodzajSubskrypcjiIconButt.ImageAlign = ContentAlignment.BottomCenter
            RodzajSubskrypcjiIconButt.Location = New Point(0, 5)
            RodzajSubskrypcjiIconButt.Name = "RodzajSubskrypcjiIconButt"
            RodzajSubskrypcjiIconButt.Size = New Size(36, 36)
            RodzajSubskrypcjiIconButt.TabIndex = 13
            RodzajSubskrypcjiIconButt.TextImageRelation = TextImageRelation.ImageBeforeText
            ToolTipInfo.SetToolTip(RodzajSubskrypcjiIconButt, "Pokaż informacje o licencji")
            RodzajSubskrypcjiIconButt.UseVisualStyleBackColor = True
            ' 
            ' RodzajLicencjiIconButton
            ' 
            RodzajLicencjiIconButton.IconChar = FontAwesome.Sharp.IconChar.TrashCan
            RodzajLicencjiIconButton.IconColor = Color.Black
            RodzajLicencjiIconButton.IconFont = FontAwesome.Sharp.IconFont.Auto
            RodzajLicencjiIconButton.IconSize = 26
            RodzajLicencjiIconButton.ImageAlign = ContentAlignment.BottomCenter
            RodzajLicencjiIconButton.Location = New Point(42, 5)
            RodzajLicencjiIconButton.Name = "RodzajLicencjiIconButton"
            RodzajLicencjiIconButton.Size = New Size(36, 36)
            RodzajLicencjiIconButton.TabIndex = 14
            RodzajLicencjiIconButton.TextImageRelation = TextImageRelation.ImageBeforeText
            ToolTipInfo.SetToolTip(RodzajLicencjiIconButton, "Anuluj aktualizację")
            RodzajLicencjiIconButton.UseVisualStyleBackColor = True
            ' 
            ' IconButton2
            ' 
            IconButton2.IconChar = FontAwesome.Sharp.IconChar.RotateRight
            IconButton2.IconColor = Color.Black
            IconButton2.IconFont = FontAwesome.Sharp.IconFont.Auto
            IconButton2.IconSize = 32
            IconButton2.ImageAlign = ContentAlignment.TopCenter
            IconButton2.Location = New Point(84, 5)
            IconButton2.Name = "IconButton2"
            IconButton2.Size = New Size(36, 36)
            IconButton2.TabIndex = 15
            IconButton2.TextImageRelation = TextImageRelation.ImageBeforeText
            ToolTipInfo.SetToolTip(IconButton2, "Anuluj aktualizację")
            IconButton2.UseVisualStyleBackColor = True
            ' 
            ' Tb_Wyszukaj_Tylko_Env
            ' 
            Tb_Wyszukaj_Tylko_Env.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
            Tb_Wyszukaj_Tylko_Env.Location = New Point(639, 5)
            Tb_Wyszukaj_Tylko_Env.Name = "Tb_Wyszukaj_Tylko_Env"
            Tb_Wyszukaj_Tylko_Env.Size = New Size(212, 20)
            Tb_Wyszukaj_Tylko_Env.TabIndex = 20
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
            ' Button1
            ' 
            Button1.Anchor = AnchorStyles.Top Or AnchorStyles.Right
            Button1.Location = New Point(857, 4)
            Button1.Name = "Button1"
            Button1.Size = New Size(55, 23)
            Button1.TabIndex = 21
            Button1.Text = "Filtruj"
            Button1.UseVisualStyleBackColor = True
            ' 
            ' CB_Wybierz_Typ_Env
            ' 
            CB_Wybierz_Typ_Env.DropDownStyle = ComboBoxStyle.DropDownList
            CB_Wybierz_Typ_Env.FormattingEnabled = True
            CB_Wybierz_Typ_Env.Items.AddRange(New Object() {"RODZAJ", "Enterprise", "Custom"})
            CB_Wybierz_Typ_Env.Location = New Point(381, 5)
            CB_Wybierz_Typ_Env.Name = "CB_Wybierz_Typ_Env"
            CB_Wybierz_Typ_Env.Size = New Size(121, 21)
            CB_Wybierz_Typ_Env.TabIndex = 19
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
            ' Dtp_Data_Wygasniecia
            ' 
            Dtp_Data_Wygasniecia.CustomFormat = "dd/MM/yyyy"
            Dtp_Data_Wygasniecia.Format = DateTimePickerFormat.Custom
            Dtp_Data_Wygasniecia.Location = New Point(202, 5)
            Dtp_Data_Wygasniecia.Name = "Dtp_Data_Wygasniecia"
            Dtp_Data_Wygasniecia.Size = New Size(139, 20)
            Dtp_Data_Wygasniecia.TabIndex = 17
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
            ' Dtp_Data_Pozyskania
            ' 
            Dtp_Data_Pozyskania.CustomFormat = "dd/MM/yyyy"
            Dtp_Data_Pozyskania.Format = DateTimePickerFormat.Custom
            Dtp_Data_Pozyskania.Location = New Point(33, 5)
            Dtp_Data_Pozyskania.Name = "Dtp_Data_Pozyskania"
            Dtp_Data_Pozyskania.Size = New Size(139, 20)
            Dtp_Data_Pozyskania.TabIndex = 15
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
            ' Label14
            ' 
            Label14.Anchor = AnchorStyles.Bottom Or AnchorStyles.Right
            Label14.Font = New Font("Segoe UI", 12F, FontStyle.Bold, GraphicsUnit.Point, CByte(238))
            Label14.Location = New Point(812, 483)
            Label14.Name = "Label14"
            Label14.Size = New Size(100, 20)
            Label14.TabIndex = 11
            Label14.Text = "Status"
            Label14.TextAlign = ContentAlignment.MiddleRight
            ' 
            ' Dgv_Envs
            ' 
            Dgv_Envs.AllowUserToAddRows = False
            Dgv_Envs.AllowUserToDeleteRows = False
            Dgv_Envs.AllowUserToResizeRows = False
            Dgv_Envs.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
            Dgv_Envs.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill
            Dgv_Envs.BorderStyle = BorderStyle.None
            DataGridViewCellStyle48.Alignment = DataGridViewContentAlignment.MiddleLeft
            DataGridViewCellStyle48.BackColor = SystemColors.Control
            DataGridViewCellStyle48.Font = New Font("Segoe UI", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(238))
            DataGridViewCellStyle48.ForeColor = SystemColors.WindowText
            DataGridViewCellStyle48.SelectionBackColor = SystemColors.Highlight
            DataGridViewCellStyle48.SelectionForeColor = SystemColors.HighlightText
            DataGridViewCellStyle48.WrapMode = DataGridViewTriState.True
            Dgv_Envs.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle48
            Dgv_Envs.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
            Dgv_Envs.Columns.AddRange(New DataGridViewColumn() {Env_Pozostala_Liczba_Dni, Env_Numer_Licencji, Env_Data_PozyskanialIcz, Env_Data_Wygasnia, Env_AppVer, Env_Id_Env, Env_VAT_Suma, Env_Cena_Bez_Vat, Env_Suma_Calkowita, Env_Waluta})
            DataGridViewCellStyle2.Alignment = DataGridViewContentAlignment.MiddleLeft
            DataGridViewCellStyle2.BackColor = SystemColors.Window
            DataGridViewCellStyle2.Font = New Font("Segoe UI", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(238))
            DataGridViewCellStyle2.ForeColor = SystemColors.ControlText
            DataGridViewCellStyle2.SelectionBackColor = SystemColors.Highlight
            DataGridViewCellStyle2.SelectionForeColor = SystemColors.HighlightText
            DataGridViewCellStyle2.WrapMode = DataGridViewTriState.False
            Dgv_Envs.DefaultCellStyle = DataGridViewCellStyle2
            Dgv_Envs.Location = New Point(6, 31)
            Dgv_Envs.Name = "Dgv_Envs"
            Dgv_Envs.ReadOnly = True
            DataGridViewCellStyle3.Alignment = DataGridViewContentAlignment.MiddleLeft
            DataGridViewCellStyle3.BackColor = SystemColors.Control
            DataGridViewCellStyle3.Font = New Font("Segoe UI", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(238))
            DataGridViewCellStyle3.ForeColor = SystemColors.WindowText
            DataGridViewCellStyle3.SelectionBackColor = SystemColors.Highlight
            DataGridViewCellStyle3.SelectionForeColor = SystemColors.HighlightText
            DataGridViewCellStyle3.WrapMode = DataGridViewTriState.True
            Dgv_Envs.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
            Dgv_Envs.RowHeadersVisible = False
            Dgv_Envs.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            Dgv_Envs.Size = New Size(909, 430)
            Dgv_Envs.StandardTab = True
            Dgv_Envs.TabIndex = 0
            ' 
            ' Env_Pozostala_Liczba_Dni
            ' 
            Env_Pozostala_Liczba_Dni.DataPropertyName = "Liczba_Dni_Pozostala_Env3"
            Env_Pozostala_Liczba_Dni.HeaderText = "Liczba_Dni_Pozostala_Env3"
            Env_Pozostala_Liczba_Dni.Name = "Env_Pozostala_Liczba_Dni"
            Env_Pozostala_Liczba_Dni.ReadOnly = True
            ' 
            ' Env_Numer_Licencji
            ' 
            Env_Numer_Licencji.DataPropertyName = "Numer_Licencji"
            Env_Numer_Licencji.HeaderText = "Numer_Licencji"
            Env_Numer_Licencji.Name = "Env_Numer_Licencji"
            Env_Numer_Licencji.ReadOnly = True
            ' 
            ' Env_Data_PozyskanialIcz
            ' 
            Env_Data_PozyskanialIcz.DataPropertyName = "Data_Pozyskania"
            Env_Data_PozyskanialIcz.HeaderText = "Data_Pozyskania"
            Env_Data_PozyskanialIcz.Name = "Env_Data_PozyskanialIcz"
            Env_Data_PozyskanialIcz.ReadOnly = True
            ' 
            ' Env_Data_Wygasnia
            ' 
            Env_Data_Wygasnia.DataPropertyName = "Data_Wygasnia"
            Env_Data_Wygasnia.HeaderText = "Data_Wygasnia"
            Env_Data_Wygasnia.Name = "Env_Data_Wygasnia"
            Env_Data_Wygasnia.ReadOnly = True
            Env_Data_Wygasnia.Visible = False
            ' 
            ' Env_AppVer
            ' 
            Env_AppVer.DataPropertyName = "AppVer"
            Env_AppVer.HeaderText = "AppVer"
            Env_AppVer.Name = "Env_AppVer"
            Env_AppVer.ReadOnly = True
            ' 
            ' Env_Id_Env
            ' 
            Env_Id_Env.DataPropertyName = "Id_Env"
            Env_Id_Env.HeaderText = "Id_Env"
            Env_Id_Env.Name = "Env_Id_Env"
            Env_Id_Env.ReadOnly = True
            ' 
            ' Env_VAT_Suma
            ' 
            Env_VAT_Suma.DataPropertyName = "Vat_Suma"
            Env_VAT_Suma.HeaderText = "Vat_Suma"
            Env_VAT_Suma.Name = "Env_VAT_Suma"
            Env_VAT_Suma.ReadOnly = True
            ' 
            ' Env_Cena_Bez_Vat
            ' 
            Env_Cena_Bez_Vat.DataPropertyName = "Cena_Bez_Vat"
            Env_Cena_Bez_Vat.HeaderText = "Cena_Bez_Vat"
            Env_Cena_Bez_Vat.Name = "Env_Cena_Bez_Vat"
            Env_Cena_Bez_Vat.ReadOnly = True
            ' 
            ' Env_Suma_Calkowita
            ' 
            Env_Suma_Calkowita.DataPropertyName = "Suma_Calkowita"
            Env_Suma_Calkowita.HeaderText = "Suma_Calkowita"
            Env_Suma_Calkowita.Name = "Env_Suma_Calkowita"
            Env_Suma_Calkowita.ReadOnly = True
            ' 
            ' Env_Waluta
            ' 
            Env_Waluta.DataPropertyName = "Waluta"
            Env_Waluta.HeaderText = "Waluta"
            Env_Waluta.Name = "Env_Waluta"
            Env_Waluta.ReadOnly = True
            ' 
            ' TabPage2
            ' 
            TabPage2.Controls.Add(Panel4)
            TabPage2.Controls.Add(TextBox1)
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
            Panel4.Controls.Add(IconButton3)
            Panel4.Controls.Add(IconButton4)
            Panel4.Location = New Point(6, 467)
            Panel4.Name = "Panel4"
            Panel4.Size = New Size(649, 46)
            Panel4.TabIndex = 3
            ' 
            ' IconButton3
            ' 
            IconButton3.IconChar = FontAwesome.Sharp.IconChar.TrashCan
            IconButton3.IconColor = Color.Black
            IconButton3.IconFont = FontAwesome.Sharp.IconFont.Auto
            IconButton3.IconSize = 26
            IconButton3.ImageAlign = ContentAlignment.BottomCenter
            IconButton3.Location = New Point(0, 5)
            IconButton3.Name = "IconButton3"
            IconButton3.Size = New Size(36, 36)
            IconButton3.TabIndex = 3
            IconButton3.TextImageRelation = TextImageRelation.ImageBeforeText
            ToolTipInfo.SetToolTip(IconButton3, "Anuluj aktualizację")
            IconButton3.UseVisualStyleBackColor = True
            ' 
            ' IconButton4
            ' 
            IconButton4.IconChar = FontAwesome.Sharp.IconChar.RotateRight
            IconButton4.IconColor = Color.Black
            IconButton4.IconFont = FontAwesome.Sharp.IconFont.Auto
            IconButton4.IconSize = 32
            IconButton4.ImageAlign = ContentAlignment.TopCenter
            IconButton4.Location = New Point(42, 5)
            IconButton4.Name = "IconButton4"
            IconButton4.Size = New Size(36, 36)
            IconButton4.TabIndex = 4
            IconButton4.TextImageRelation = TextImageRelation.ImageBeforeText
            ToolTipInfo.SetToolTip(IconButton4, "Anuluj aktualizację")
            IconButton4.UseVisualStyleBackColor = True
            ' 
            ' TextBox1
            ' 
            TextBox1.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
            TextBox1.Location = New Point(6, 6)
            TextBox1.Multiline = True
            TextBox1.Name = "TextBox1"
            TextBox1.ReadOnly = True
            TextBox1.ScrollBars = ScrollBars.Vertical
            TextBox1.Size = New Size(909, 455)
            TextBox1.TabIndex = 0
            ' 
            ' MenuStrip1
            ' 
            MenuStrip1.ImageScalingSize = New Size(20, 20)
            MenuStrip1.Items.AddRange(New ToolStripItem() {PlikToolStripMenuItem, ToolStripTextBox1, InformacjeProgramuToolStripMenuItem})
            MenuStrip1.Location = New Point(0, 0)
            MenuStrip1.Name = "MenuStrip1"
            MenuStrip1.Size = New Size(950, 24)
            MenuStrip1.TabIndex = 1
            MenuStrip1.Text = "MenuStrip1"
            ' 
            ' PlikToolStripMenuItem
            ' 
            PlikToolStripMenuItem.DropDownItems.AddRange(New ToolStripItem() {DodajNowąLicencjeToolStripMenuItem, ImportToolStripMenuItem, ToolStripSeparator1})
            PlikToolStripMenuItem.Name = "PlikToolStripMenuItem"
            PlikToolStripMenuItem.Size = New Size(53, 20)
            PlikToolStripMenuItem.Text = "File"
            ' 
            ' DodajNowąLicencjeToolStripMenuItem
            ' 
            DodajNowąLicencjeToolStripMenuItem.Name = "DodajNowąLicencjeToolStripMenuItem"
            DodajNowąLicencjeToolStripMenuItem.Size = New Size(155, 22)
            DodajNowąLicencjeToolStripMenuItem.Text = "Dodaj nową licencje"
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
            ' ToolStripTextBox1
            ' 
            ToolStripTextBox1.DropDownItems.AddRange(New ToolStripItem() {MigrujToolStripMenuItem, KopiaZapasowaToolStripMenuItem, InstrukcjaProgramuToolStripMenuItem, WindowsTaskToolStripMenuItem, PolskiToolStripMenuItem, EnglishToolStripMenuItem, WebbrowserToolStripMenuItem5})
            ToolStripTextBox1.Name = "ToolStripTextBox1"
            ToolStripTextBox1.Size = New Size(76, 20)
            ToolStripTextBox1.Text = "Narzędzia"
            ' 
            ' MigrujToolStripMenuItem
            ' 
            MigrujToolStripMenuItem.Name = "MigrujToolStripMenuItem"
            MigrujToolStripMenuItem.Size = New Size(188, 22)
            MigrujToolStripMenuItem.Text = "Migruj"
            ' 
            ' KopiaZapasowaToolStripMenuItem
            ' 
            KopiaZapasowaToolStripMenuItem.Name = "KopiaZapasowaToolStripMenuItem"
            KopiaZapasowaToolStripMenuItem.Size = New Size(188, 22)
            KopiaZapasowaToolStripMenuItem.Text = "Kopia zapasowa"
            ' 
            ' InstrukcjaProgramuToolStripMenuItem
            ' 
            InstrukcjaProgramuToolStripMenuItem.Name = "InstrukcjaProgramuToolStripMenuItem"
            InstrukcjaProgramuToolStripMenuItem.Size = New Size(188, 22)
            InstrukcjaProgramuToolStripMenuItem.Text = "Instrukcja programu"
            ' 
            ' WindowsTaskToolStripMenuItem
            ' 
            WindowsTaskToolStripMenuItem.Name = "WindowsTaskToolStripMenuItem"
            WindowsTaskToolStripMenuItem.Size = New Size(188, 22)
            WindowsTaskToolStripMenuItem.Text = "Windows Task"
            ' 
            ' PolskiToolStripMenuItem
            ' 
            PolskiToolStripMenuItem.Name = "PolskiToolStripMenuItem"
            PolskiToolStripMenuItem.Size = New Size(188, 22)
            PolskiToolStripMenuItem.Text = "Polski"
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
            InformacjeProgramuToolStripMenuItem.DropDownItems.AddRange(New ToolStripItem() {OProgramieToolStripMenuItem, SprawdzackualizacjeToolStripMenuItem, ToolStripSeparator3, SprawdzUaktualnijToolStripMenuItem, ZapiszObecnyProgramToolStripMenuItem, PrzywróćToolStripMenuItem})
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
            ' SprawdzUaktualnijToolStripMenuItem
            ' 
            SprawdzUaktualnijToolStripMenuItem.Name = "SprawdzUaktualnijToolStripMenuItem"
            SprawdzUaktualnijToolStripMenuItem.Size = New Size(185, 22)
            SprawdzUaktualnijToolStripMenuItem.Text = "Sprawdz i Uaktualnij"
            ' 
            ' ZapiszObecnyProgramToolStripMenuItem
            ' 
            ZapiszObecnyProgramToolStripMenuItem.Name = "ZapiszObecnyProgramToolStripMenuItem"
            ZapiszObecnyProgramToolStripMenuItem.Size = New Size(185, 22)
            ZapiszObecnyProgramToolStripMenuItem.Text = "Zapisz obecny program"
            ' 
            ' PrzywróćToolStripMenuItem
            ' 
            PrzywróćToolStripMenuItem.Name = "PrzywróćToolStripMenuItem"
            PrzywróćToolStripMenuItem.Size = New Size(185, 22)
            PrzywróćToolStripMenuItem.Text = "Przywróć poprzedni program"
            ' 
            ' LblJezyk
            ' 
            LblJezyk.Anchor = AnchorStyles.Top Or AnchorStyles.Right
            LblJezyk.Location = New Point(734, 121)
            LblJezyk.Name = "LblJezyk"
            LblJezyk.Size = New Size(200, 13)
            LblJezyk.TabIndex = 2
            LblJezyk.Text = "Jezyk"
            LblJezyk.TextAlign = ContentAlignment.MiddleRight
            ' 
            ' BW_Get_Detail_License_App
            ' 
            BW_Get_Detail_License_App.WorkerReportsProgress = True
            BW_Get_Detail_License_App.WorkerSupportsCancellation = True
            ' 
            ' BW_Refresh_Data_Licence_All_App
            ' 
            BW_Refresh_Data_Licence_All_App.WorkerReportsProgress = True
            BW_Refresh_Data_Licence_All_App.WorkerSupportsCancellation = True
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
            ' BW_Refresh_Env
            ' 
            BW_Refresh_Env.WorkerReportsProgress = True
            BW_Refresh_Env.WorkerSupportsCancellation = True
            ' 
            ' LicenseInfo_Timer
            ' 
            LicenseInfo_Timer.Interval = 5000
            ' 
            ' CheckBoxColumn
            ' 
            CheckBoxColumn.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
            CheckBoxColumn.FalseValue = "Off"
            CheckBoxColumn.HeaderText = "Akcja"
            CheckBoxColumn.IndeterminateValue = "Off"
            CheckBoxColumn.Name = "CheckBoxColumn"
            CheckBoxColumn.Resizable = DataGridViewTriState.[False]
            CheckBoxColumn.TrueValue = "On"
            CheckBoxColumn.Width = 20
            ' 
            ' DataGridViewTextBoxColumn32
            ' 
            DataGridViewTextBoxColumn32.DataPropertyName = "ID"
            DataGridViewTextBoxColumn32.HeaderText = "ID"
            DataGridViewTextBoxColumn32.Name = "DataGridViewTextBoxColumn32"
            DataGridViewTextBoxColumn32.Visible = False
            ' 
            ' DataGridViewTextBoxColumn36
            ' 
            DataGridViewTextBoxColumn36.DataPropertyName = "Nazwa"
            DataGridViewTextBoxColumn36.HeaderText = "Nazwa"
            DataGridViewTextBoxColumn36.Name = "DataGridViewTextBoxColumn36"
            ' 
            ' DataGridViewTextBoxColumn11
            ' 
            DataGridViewTextBoxColumn11.DataPropertyName = "Vat_Suma"
            DataGridViewTextBoxColumn11.HeaderText = "Vat_Suma"
            DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
            ' 
            ' DataGridViewTextBoxColumn5
            ' 
            DataGridViewTextBoxColumn5.DataPropertyName = "STATUS_wiadomość"
            DataGridViewTextBoxColumn5.HeaderText = "STATUS_wiadomość"
            DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
            ' 
            ' NazwaCol
            ' 
            NazwaCol.DataPropertyName = "Id_Env"
            NazwaCol.HeaderText = "Id_Env"
            NazwaCol.Name = "NazwaCol"
            ' 
            ' URL
            ' 
            URL.DataPropertyName = "Opis_Licencji"
            URL.HeaderText = "Opis_Licencji"
            URL.Name = "URL"
            ' 
            ' DataOstatniegoOdświeżeniaStatusu
            ' 
            DataOstatniegoOdświeżeniaStatusu.DataPropertyName = "Data_Ostatniego_Odswiezenia_Statusu"
            DataOstatniegoOdświeżeniaStatusu.HeaderText = "Data_Ostatniego_Odswiezenia_Statusu"
            DataOstatniegoOdświeżeniaStatusu.Name = "DataOstatniegoOdświeżeniaStatusu"
            ' 
            ' STATUS
            ' 
            STATUS.DataPropertyName = "STATUS"
            STATUS.HeaderText = "STATUS"
            STATUS.Name = "STATUS"
            ' 
            ' DataWygasniecia
            ' 
            DataWygasniecia.DataPropertyName = "Data_Wygasnia"
            DataWygasniecia.HeaderText = "Data_Wygasnia"
            DataWygasniecia.Name = "DataWygasniecia"
            ' 
            ' TYP
            ' 
            TYP.DataPropertyName = "Info_Typ"
            TYP.HeaderText = "Info_Typ"
            TYP.Name = "TYP"
            ' 
            ' STATUS_wiadomość
            ' 
            STATUS_wiadomość.DataPropertyName = "Suma_Calkowita"
            STATUS_wiadomość.HeaderText = "Suma_Calkowita"
            STATUS_wiadomość.Name = "STATUS_wiadomość"
            ' 
            ' Plan_Subskrypcji
            ' 
            Plan_Subskrypcji.DataPropertyName = "Plan_Subskrypcji"
            DataGridViewCellStyle4.Alignment = DataGridViewContentAlignment.MiddleRight
            Plan_Subskrypcji.DefaultCellStyle = DataGridViewCellStyle4
            Plan_Subskrypcji.FillWeight = 95F
            Plan_Subskrypcji.HeaderText = "Plan_Subskrypcji"
            Plan_Subskrypcji.Name = "Plan_Subskrypcji"
            Plan_Subskrypcji.Visible = False
            ' 
            ' Wszplan
            ' 
            Wszplan.DataPropertyName = "Version"
            DataGridViewCellStyle5.Alignment = DataGridViewContentAlignment.MiddleRight
            Wszplan.DefaultCellStyle = DataGridViewCellStyle5
            Wszplan.FillWeight = 95F
            Wszplan.HeaderText = "Version"
            Wszplan.Name = "Wszplan"
            Wszplan.Visible = False
            ' 
            ' STATUS_Nr_Subskrypcji
            ' 
            STATUS_Nr_Subskrypcji.DataPropertyName = "Numer_Subskrypcji"
            DataGridViewCellStyle6.Alignment = DataGridViewContentAlignment.MiddleRight
            STATUS_Nr_Subskrypcji.DefaultCellStyle = DataGridViewCellStyle6
            STATUS_Nr_Subskrypcji.HeaderText = "Numer_Subskrypcji"
            STATUS_Nr_Subskrypcji.Name = "STATUS_Nr_Subskrypcji"
            STATUS_Nr_Subskrypcji.Visible = False
            ' 
            ' Env_Pozostala_liczba_miesiecy
            ' 
            Env_Pozostala_liczba_miesiecy.DataPropertyName = "Pozostala_liczba_miesiecy"
            DataGridViewCellStyle1.Alignment = DataGridViewContentAlignment.MiddleCenter
            Env_Pozostala_liczba_miesiecy.DefaultCellStyle = DataGridViewCellStyle1
            Env_Pozostala_liczba_miesiecy.FillWeight = 50F
            Env_Pozostala_liczba_miesiecy.HeaderText = "Pozostala_liczba_miesiecy"
            Env_Pozostala_liczba_miesiecy.Name = "Env_Pozostala_liczba_miesiecy"
            Env_Pozostala_liczba_miesiecy.Visible = False
            ' 
            ' Env_Pozostala_liczba_miesięcy_do_końca_env
            ' 
            Env_Pozostala_liczba_miesięcy_do_końca_env.DataPropertyName = "Pozostala_liczba_miesiecy_pozostala"
            Env_Pozostala_liczba_miesięcy_do_końca_env.FillWeight = 80F
            Env_Pozostala_liczba_miesięcy_do_końca_env.HeaderText = "Pozostala_liczba_miesiecy_pozostala"
            Env_Pozostala_liczba_miesięcy_do_końca_env.Name = "Env_Pozostala_liczba_miesięcy_do_końca_env"
            Env_Pozostala_liczba_miesięcy_do_końca_env.Visible = False
            ' 
            ' DataGridViewTextBoxColumn22
            ' 
            DataGridViewTextBoxColumn22.DataPropertyName = "poz_liczba_miesiecy_svgv"
            DataGridViewTextBoxColumn22.FillWeight = 80F
            DataGridViewTextBoxColumn22.HeaderText = "poz_liczba_miesiecy_svgv"
            DataGridViewTextBoxColumn22.Name = "DataGridViewTextBoxColumn22"
            DataGridViewTextBoxColumn22.Visible = False
            ' 
            ' MainForm
            ' 
            AutoScaleMode = AutoScaleMode.None
            ClientSize = New Size(950, 681)
            Controls.Add(Panel5)
            Controls.Add(LblJezyk)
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
            Panel1.ResumeLayout(False)
            CType(NCena, ComponentModel.ISupportInitialize).EndInit()
            CType(NVat, ComponentModel.ISupportInitialize).EndInit()
            Panel2.ResumeLayout(False)
            CMS_EnvCommand.ResumeLayout(False)
            CType(Dgv_Wszystkie_Licencje, ComponentModel.ISupportInitialize).EndInit()
            CMS_Dgv_Wszystkie_Licencje.ResumeLayout(False)
            TabPage3.ResumeLayout(False)
            TabPage3.PerformLayout()
            Panel3.ResumeLayout(False)
            CType(Dgv_Envs, ComponentModel.ISupportInitialize).EndInit()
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
        Friend WithEvents Panel1 As Panel
        Friend WithEvents Label1 As Label
        Friend WithEvents Label6 As Label
        Friend WithEvents Label5 As Label
        Friend WithEvents Label4 As Label
        Friend WithEvents IconButton1 As FontAwesome.Sharp.IconButton
        Friend WithEvents TB_Waluta As TextBox
        Friend WithEvents Label19 As Label
        Friend WithEvents NCena As NumericUpDown
        Friend WithEvents NVat As NumericUpDown
        Friend WithEvents Label7 As Label
        Friend WithEvents DTPData_Pozyskania As DateTimePicker
        Friend WithEvents DTPData_Wygasniecia As DateTimePicker
        Friend WithEvents CB_Rodzaj_Env As ComboBox
        Friend WithEvents Panel2 As Panel
        Friend WithEvents IBtAktualizujDane As FontAwesome.Sharp.IconButton
        Friend WithEvents IBtAnulujModyfikacje As FontAwesome.Sharp.IconButton
        Friend WithEvents BtEnvCommand As SplitButton.SplitButton
        Friend WithEvents CMS_EnvCommand As ContextMenuStrip
        Friend WithEvents Zapisz As ToolStripMenuItem
        Friend WithEvents Kopiuj As ToolStripMenuItem
        Friend WithEvents Lookup As ToolStripMenuItem
        Friend WithEvents Notification As ToolStripMenuItem
        Friend WithEvents LblStatus As Label
        Friend WithEvents Dgv_Wszystkie_Licencje As DataGridView
        Friend WithEvents CMS_Dgv_Wszystkie_Licencje As ContextMenuStrip
        Friend WithEvents DziałańToolStripMenuItem As ToolStripMenuItem
        Friend WithEvents ToolStripSeparator4 As ToolStripSeparator
        Friend WithEvents NazwaToolStripMenuItem As ToolStripMenuItem
        Friend WithEvents NumerLicencjiToolStripMenuItem As ToolStripMenuItem
        Friend WithEvents URLToolStripMenuItem As ToolStripMenuItem
        Friend WithEvents TYPToolStripMenuItem As ToolStripMenuItem
        Friend WithEvents StatusToolStripMenuItem As ToolStripMenuItem
        Friend WithEvents TabPage3 As TabPage
        Friend WithEvents Panel3 As Panel
        Friend WithEvents RodzajSubskrypcjiIconButt As FontAwesome.Sharp.IconButton
        Friend WithEvents RodzajLicencjiIconButton As FontAwesome.Sharp.IconButton
        Friend WithEvents IconButton2 As FontAwesome.Sharp.IconButton
        Friend WithEvents Tb_Wyszukaj_Tylko_Env As TextBox
        Friend WithEvents Label9 As Label
        Friend WithEvents Button1 As Button
        Friend WithEvents CB_Wybierz_Typ_Env As ComboBox
        Friend WithEvents Label3 As Label
        Friend WithEvents Dtp_Data_Wygasniecia As DateTimePicker
        Friend WithEvents Label2 As Label
        Friend WithEvents Dtp_Data_Pozyskania As DateTimePicker
        Friend WithEvents Label21 As Label
        Friend WithEvents Label14 As Label
        Friend WithEvents Dgv_Envs As DataGridView
        Friend WithEvents Env_Pozostala_Liczba_Dni As DataGridViewTextBoxColumn
        Friend WithEvents Env_Numer_Licencji As DataGridViewTextBoxColumn
        Friend WithEvents Env_Data_PozyskanialIcz As DataGridViewTextBoxColumn
        Friend WithEvents Env_Data_Wygasnia As DataGridViewTextBoxColumn
        Friend WithEvents Env_AppVer As DataGridViewTextBoxColumn
        Friend WithEvents Env_Id_Env As DataGridViewTextBoxColumn
        Friend WithEvents Env_VAT_Suma As DataGridViewTextBoxColumn
        Friend WithEvents Env_Cena_Bez_Vat As DataGridViewTextBoxColumn
        Friend WithEvents Env_Suma_Calkowita As DataGridViewTextBoxColumn
        Friend WithEvents Env_Waluta As DataGridViewTextBoxColumn
        Friend WithEvents Panel4 As Panel
        Friend WithEvents IconButton3 As FontAwesome.Sharp.IconButton
        Friend WithEvents IconButton4 As FontAwesome.Sharp.IconButton
        Friend WithEvents TextBox1 As TextBox
        Friend WithEvents PlikToolStripMenuItem As ToolStripMenuItem
        Friend WithEvents DodajNowąLicencjeToolStripMenuItem As ToolStripMenuItem
        Friend WithEvents ImportToolStripMenuItem As ToolStripMenuItem
        Friend WithEvents ToolStripTextBox1 As ToolStripMenuItem
        Friend WithEvents MigrujToolStripMenuItem As ToolStripMenuItem
        Friend WithEvents KopiaZapasowaToolStripMenuItem As ToolStripMenuItem
        Friend WithEvents InstrukcjaProgramuToolStripMenuItem As ToolStripMenuItem
        Friend WithEvents WindowsTaskToolStripMenuItem As ToolStripMenuItem
        Friend WithEvents PolskiToolStripMenuItem As ToolStripMenuItem
        Friend WithEvents EnglishToolStripMenuItem As ToolStripMenuItem
        Friend WithEvents WebbrowserToolStripMenuItem5 As ToolStripMenuItem
        Friend WithEvents InformacjeProgramuToolStripMenuItem As ToolStripMenuItem
        Friend WithEvents OProgramieToolStripMenuItem As ToolStripMenuItem
        Friend WithEvents SprawdzackualizacjeToolStripMenuItem As ToolStripMenuItem
        Friend WithEvents SprawdzUaktualnijToolStripMenuItem As ToolStripMenuItem
        Friend WithEvents ZapiszObecnyProgramToolStripMenuItem As ToolStripMenuItem
        Friend WithEvents PrzywróćToolStripMenuItem As ToolStripMenuItem
        Friend WithEvents LblJezyk As Label
        Friend WithEvents BW_Get_Detail_License_App As System.ComponentModel.BackgroundWorker
        Friend WithEvents BW_Refresh_Data_Licence_All_App As System.ComponentModel.BackgroundWorker
        Friend WithEvents Panel5 As Panel
        Friend WithEvents Lbl_SHOW_Error_Message As Label
        Friend WithEvents Label23 As Label
        Friend WithEvents PictureBox2 As PictureBox
        Friend WithEvents BW_Refresh_Env As System.ComponentModel.BackgroundWorker
        Friend WithEvents BW_Get_Cities_Countries As System.ComponentModel.BackgroundWorker
        Friend WithEvents LicenseInfo_Timer As Timer
        Friend WithEvents ToolTipInfo As ToolTip
        Friend WithEvents CheckBoxColumn As DataGridViewCheckBoxColumn
        Friend WithEvents DataGridViewTextBoxColumn32 As DataGridViewTextBoxColumn
        Friend WithEvents DataGridViewTextBoxColumn36 As DataGridViewTextBoxColumn
        Friend WithEvents DataGridViewTextBoxColumn11 As DataGridViewTextBoxColumn
        Friend WithEvents DataGridViewTextBoxColumn5 As DataGridViewTextBoxColumn
        Friend WithEvents NazwaCol As DataGridViewTextBoxColumn
        Friend WithEvents URL As DataGridViewTextBoxColumn
        Friend WithEvents DataOstatniegoOdświeżeniaStatusu As DataGridViewTextBoxColumn
        Friend WithEvents STATUS As DataGridViewTextBoxColumn
        Friend WithEvents DataWygasniecia As DataGridViewTextBoxColumn
        Friend WithEvents TYP As DataGridViewTextBoxColumn
        Friend WithEvents STATUS_wiadomość As DataGridViewTextBoxColumn
        Friend WithEvents Plan_Subskrypcji As DataGridViewTextBoxColumn
        Friend WithEvents Wszplan As DataGridViewTextBoxColumn
        Friend WithEvents STATUS_Nr_Subskrypcji As DataGridViewTextBoxColumn
        Friend WithEvents Env_Pozostala_liczba_miesiecy As DataGridViewTextBoxColumn
        Friend WithEvents Env_Pozostala_liczba_miesięcy_do_końca_env As DataGridViewTextBoxColumn
        Friend WithEvents DataGridViewTextBoxColumn22 As DataGridViewTextBoxColumn
    End Class
End Namespace
