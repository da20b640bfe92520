Namespace ConfigTool
    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Class MailSettingsForm
        Inherits System.Windows.Forms.Form

        'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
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

        'Windows Form 디자이너에 필요합니다.
        Private components As System.ComponentModel.IContainer

        '참고: 다음 프로시저는 Windows Form 디자이너에 필요합니다.
        '수정하려면 Windows Form 디자이너를 사용하십시오.  
        '코드 편집기를 사용하여 수정하지 마십시오.
        <System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeComponent()
            Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MailSettingsForm))
            Me.btnMailTest = New System.Windows.Forms.Button()
            Me.Label9 = New System.Windows.Forms.Label()
            Me.txtMailFrom = New System.Windows.Forms.TextBox()
            Me.Label8 = New System.Windows.Forms.Label()
            Me.txtMailPort = New System.Windows.Forms.TextBox()
            Me.Label5 = New System.Windows.Forms.Label()
            Me.txtMailPassword = New System.Windows.Forms.TextBox()
            Me.txtMailServer = New System.Windows.Forms.TextBox()
            Me.Label6 = New System.Windows.Forms.Label()
            Me.Label7 = New System.Windows.Forms.Label()
            Me.txtMailUsername = New System.Windows.Forms.TextBox()
            Me.cmbMailEncryption = New System.Windows.Forms.ComboBox()
            Me.Label2 = New System.Windows.Forms.Label()
            Me.txtMailAddress = New System.Windows.Forms.TextBox()
            Me.Label1 = New System.Windows.Forms.Label()
            Me.txtMailRespondTo = New System.Windows.Forms.TextBox()
            Me.chkRequireDSN = New System.Windows.Forms.CheckBox()
            Me.chkRequireMDN = New System.Windows.Forms.CheckBox()
            Me.btnSave = New System.Windows.Forms.Button()
            Me.Label3 = New System.Windows.Forms.Label()
            Me.txtMailCC = New System.Windows.Forms.TextBox()
            Me.numMailInterval = New System.Windows.Forms.NumericUpDown()
            Me.chkMailInterval = New System.Windows.Forms.CheckBox()
            Me.numMailLimit = New System.Windows.Forms.NumericUpDown()
            Me.chkMailLimit = New System.Windows.Forms.CheckBox()
            Me.LineShape1 = New Microsoft.VisualBasic.PowerPacks.LineShape()
            Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
            Me.cmbMailPriority = New System.Windows.Forms.ComboBox()
            Me.Label4 = New System.Windows.Forms.Label()
            Me.Label10 = New System.Windows.Forms.Label()
            Me.txtReportEmail = New System.Windows.Forms.TextBox()
            Me.btnCancel = New System.Windows.Forms.Button()
            CType(Me.numMailInterval, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.numMailLimit, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.SuspendLayout()
            '
            'btnMailTest
            '
            Me.btnMailTest.Location = New System.Drawing.Point(259, 351)
            Me.btnMailTest.Name = "btnMailTest"
            Me.btnMailTest.Size = New System.Drawing.Size(148, 23)
            Me.btnMailTest.TabIndex = 19
            Me.btnMailTest.Text = "메일 테스트 발송"
            Me.btnMailTest.UseVisualStyleBackColor = True
            '
            'Label9
            '
            Me.Label9.AutoSize = True
            Me.Label9.Location = New System.Drawing.Point(340, 100)
            Me.Label9.Name = "Label9"
            Me.Label9.Size = New System.Drawing.Size(55, 13)
            Me.Label9.TabIndex = 35
            Me.Label9.Text = "이메일주소"
            '
            'txtMailFrom
            '
            Me.txtMailFrom.Location = New System.Drawing.Point(433, 97)
            Me.txtMailFrom.Name = "txtMailFrom"
            Me.txtMailFrom.Size = New System.Drawing.Size(205, 20)
            Me.txtMailFrom.TabIndex = 7
            '
            'Label8
            '
            Me.Label8.AutoSize = True
            Me.Label8.Location = New System.Drawing.Point(340, 27)
            Me.Label8.Name = "Label8"
            Me.Label8.Size = New System.Drawing.Size(26, 13)
            Me.Label8.TabIndex = 34
            Me.Label8.Text = "포트"
            '
            'txtMailPort
            '
            Me.txtMailPort.Location = New System.Drawing.Point(433, 23)
            Me.txtMailPort.Name = "txtMailPort"
            Me.txtMailPort.Size = New System.Drawing.Size(48, 20)
            Me.txtMailPort.TabIndex = 2
            Me.txtMailPort.Text = "587"
            Me.txtMailPort.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            '
            'Label5
            '
            Me.Label5.AutoSize = True
            Me.Label5.Location = New System.Drawing.Point(340, 63)
            Me.Label5.Name = "Label5"
            Me.Label5.Size = New System.Drawing.Size(36, 13)
            Me.Label5.TabIndex = 33
            Me.Label5.Text = "암호:"
            '
            'txtMailPassword
            '
            Me.txtMailPassword.Location = New System.Drawing.Point(433, 60)
            Me.txtMailPassword.Name = "txtMailPassword"
            Me.txtMailPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
            Me.txtMailPassword.Size = New System.Drawing.Size(205, 20)
            Me.txtMailPassword.TabIndex = 5
            '
            'txtMailServer
            '
            Me.txtMailServer.Location = New System.Drawing.Point(126, 24)
            Me.txtMailServer.Name = "txtMailServer"
            Me.txtMailServer.Size = New System.Drawing.Size(196, 20)
            Me.txtMailServer.TabIndex = 1
            '
            'Label6
            '
            Me.Label6.AutoSize = True
            Me.Label6.Location = New System.Drawing.Point(26, 63)
            Me.Label6.Name = "Label6"
            Me.Label6.Size = New System.Drawing.Size(62, 13)
            Me.Label6.TabIndex = 32
            Me.Label6.Text = "인증사용자:"
            '
            'Label7
            '
            Me.Label7.AutoSize = True
            Me.Label7.Location = New System.Drawing.Point(26, 27)
            Me.Label7.Name = "Label7"
            Me.Label7.Size = New System.Drawing.Size(73, 13)
            Me.Label7.TabIndex = 31
            Me.Label7.Text = "이메일서버SMTP"
            '
            'txtMailUsername
            '
            Me.txtMailUsername.Location = New System.Drawing.Point(126, 60)
            Me.txtMailUsername.Name = "txtMailUsername"
            Me.txtMailUsername.Size = New System.Drawing.Size(196, 20)
            Me.txtMailUsername.TabIndex = 4
            '
            'cmbMailEncryption
            '
            Me.cmbMailEncryption.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
            Me.cmbMailEncryption.FormattingEnabled = True
            Me.cmbMailEncryption.Items.AddRange(New Object() {"none", "SSL/TLS", "STARTTLS"})
            Me.cmbMailEncryption.Location = New System.Drawing.Point(487, 23)
            Me.cmbMailEncryption.Name = "cmbMailEncryption"
            Me.cmbMailEncryption.Size = New System.Drawing.Size(151, 21)
            Me.cmbMailEncryption.TabIndex = 3
            '
            'Label2
            '
            Me.Label2.AutoSize = True
            Me.Label2.Location = New System.Drawing.Point(26, 100)
            Me.Label2.Name = "Label2"
            Me.Label2.Size = New System.Drawing.Size(64, 13)
            Me.Label2.TabIndex = 39
            Me.Label2.Text = "보내는사람:"
            '
            'txtMailAddress
            '
            Me.txtMailAddress.Location = New System.Drawing.Point(126, 97)
            Me.txtMailAddress.Name = "txtMailAddress"
            Me.txtMailAddress.Size = New System.Drawing.Size(196, 20)
            Me.txtMailAddress.TabIndex = 6
            '
            'Label1
            '
            Me.Label1.AutoSize = True
            Me.Label1.Location = New System.Drawing.Point(26, 139)
            Me.Label1.Name = "Label1"
            Me.Label1.Size = New System.Drawing.Size(74, 13)
            Me.Label1.TabIndex = 41
            Me.Label1.Text = "받을 사람 CC"
            '
            'txtMailRespondTo
            '
            Me.txtMailRespondTo.Location = New System.Drawing.Point(126, 136)
            Me.txtMailRespondTo.Name = "txtMailRespondTo"
            Me.txtMailRespondTo.Size = New System.Drawing.Size(196, 20)
            Me.txtMailRespondTo.TabIndex = 8
            '
            'chkRequireDSN
            '
            Me.chkRequireDSN.AutoSize = True
            Me.chkRequireDSN.Location = New System.Drawing.Point(29, 215)
            Me.chkRequireDSN.Name = "chkRequireDSN"
            Me.chkRequireDSN.Size = New System.Drawing.Size(442, 17)
            Me.chkRequireDSN.TabIndex = 12
            Me.chkRequireDSN.Text = "메일서버에서 이메일 전송 상태를 알려주는 메세지 요청 (DSN Confirmation)"
            Me.chkRequireDSN.UseVisualStyleBackColor = True
            '
            'chkRequireMDN
            '
            Me.chkRequireMDN.AutoSize = True
            Me.chkRequireMDN.Location = New System.Drawing.Point(29, 246)
            Me.chkRequireMDN.Name = "chkRequireMDN"
            Me.chkRequireMDN.Size = New System.Drawing.Size(481, 17)
            Me.chkRequireMDN.TabIndex = 13
            Me.chkRequireMDN.Text = "메일 수신자에서 이메일 수신 확인의 메세지 시스템 문서번호 (MDN Confirmation) 요청"
            Me.chkRequireMDN.UseVisualStyleBackColor = True
            '
            'btnSave
            '
            Me.btnSave.Location = New System.Drawing.Point(178, 351)
            Me.btnSave.Name = "btnSave"
            Me.btnSave.Size = New System.Drawing.Size(75, 23)
            Me.btnSave.TabIndex = 18
            Me.btnSave.Text = "저장"
            Me.btnSave.UseVisualStyleBackColor = True
            '
            'Label3
            '
            Me.Label3.AutoSize = True
            Me.Label3.Location = New System.Drawing.Point(340, 139)
            Me.Label3.Name = "Label3"
            Me.Label3.Size = New System.Drawing.Size(82, 13)
            Me.Label3.TabIndex = 46
            Me.Label3.Text = "보내는사람 CC"
            '
            'txtMailCC
            '
            Me.txtMailCC.Location = New System.Drawing.Point(433, 136)
            Me.txtMailCC.Name = "txtMailCC"
            Me.txtMailCC.Size = New System.Drawing.Size(205, 20)
            Me.txtMailCC.TabIndex = 9
            '
            'numMailInterval
            '
            Me.numMailInterval.Location = New System.Drawing.Point(574, 306)
            Me.numMailInterval.Maximum = New Decimal(New Integer() {300, 0, 0, 0})
            Me.numMailInterval.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
            Me.numMailInterval.Name = "numMailInterval"
            Me.numMailInterval.Size = New System.Drawing.Size(46, 20)
            Me.numMailInterval.TabIndex = 17
            Me.numMailInterval.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            Me.numMailInterval.Value = New Decimal(New Integer() {1, 0, 0, 0})
            '
            'chkMailInterval
            '
            Me.chkMailInterval.AutoSize = True
            Me.chkMailInterval.Location = New System.Drawing.Point(343, 307)
            Me.chkMailInterval.Name = "chkMailInterval"
            Me.chkMailInterval.Size = New System.Drawing.Size(296, 17)
            Me.chkMailInterval.TabIndex = 16
            Me.chkMailInterval.Text = "대량메일 발송시 메일 사이에 발송지연 시간:                    초"
            Me.chkMailInterval.UseVisualStyleBackColor = True
            '
            'numMailLimit
            '
            Me.numMailLimit.Location = New System.Drawing.Point(256, 306)
            Me.numMailLimit.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
            Me.numMailLimit.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
            Me.numMailLimit.Name = "numMailLimit"
            Me.numMailLimit.Size = New System.Drawing.Size(46, 20)
            Me.numMailLimit.TabIndex = 15
            Me.numMailLimit.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
            Me.numMailLimit.Value = New Decimal(New Integer() {100, 0, 0, 0})
            '
            'chkMailLimit
            '
            Me.chkMailLimit.AutoSize = True
            Me.chkMailLimit.Location = New System.Drawing.Point(29, 307)
            Me.chkMailLimit.Name = "chkMailLimit"
            Me.chkMailLimit.Size = New System.Drawing.Size(229, 17)
            Me.chkMailLimit.TabIndex = 14
            Me.chkMailLimit.Text = "대량메일 발송시 발송기간당 메일 최대발송수:"
            Me.chkMailLimit.UseVisualStyleBackColor = True
            '
            'LineShape1
            '
            Me.LineShape1.BorderColor = System.Drawing.SystemColors.AppWorkspace
            Me.LineShape1.Name = "LineShape1"
            Me.LineShape1.X1 = 14
            Me.LineShape1.X2 = 642
            Me.LineShape1.Y1 = 282
            Me.LineShape1.Y2 = 282
            '
            'ShapeContainer1
            '
            Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
            Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
            Me.ShapeContainer1.Name = "ShapeContainer1"
            Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape1})
            Me.ShapeContainer1.Size = New System.Drawing.Size(674, 392)
            Me.ShapeContainer1.TabIndex = 56
            Me.ShapeContainer1.TabStop = False
            '
            'cmbMailPriority
            '
            Me.cmbMailPriority.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
            Me.cmbMailPriority.FormattingEnabled = True
            Me.cmbMailPriority.Items.AddRange(New Object() {"normal", "high", "low"})
            Me.cmbMailPriority.Location = New System.Drawing.Point(433, 174)
            Me.cmbMailPriority.Name = "cmbMailPriority"
            Me.cmbMailPriority.Size = New System.Drawing.Size(205, 21)
            Me.cmbMailPriority.TabIndex = 11
            '
            'Label4
            '
            Me.Label4.AutoSize = True
            Me.Label4.Location = New System.Drawing.Point(340, 177)
            Me.Label4.Name = "Label4"
            Me.Label4.Size = New System.Drawing.Size(45, 13)
            Me.Label4.TabIndex = 58
            Me.Label4.Text = "우선순위"
            '
            'Label10
            '
            Me.Label10.AutoSize = True
            Me.Label10.Location = New System.Drawing.Point(26, 177)
            Me.Label10.Name = "Label10"
            Me.Label10.Size = New System.Drawing.Size(94, 13)
            Me.Label10.TabIndex = 60
            Me.Label10.Text = "리포트 받을 사람"
            '
            'txtReportEmail
            '
            Me.txtReportEmail.Location = New System.Drawing.Point(126, 174)
            Me.txtReportEmail.Name = "txtReportEmail"
            Me.txtReportEmail.Size = New System.Drawing.Size(196, 20)
            Me.txtReportEmail.TabIndex = 10
            '
            'btnCancel
            '
            Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
            Me.btnCancel.Location = New System.Drawing.Point(413, 351)
            Me.btnCancel.Name = "btnCancel"
            Me.btnCancel.Size = New System.Drawing.Size(75, 23)
            Me.btnCancel.TabIndex = 20
            Me.btnCancel.Text = "취소"
            Me.btnCancel.UseVisualStyleBackColor = True
            '
            'EnvelopeSettingForm
            '
            Me.AcceptButton = Me.btnSave
            Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.CancelButton = Me.btnCancel
            Me.ClientSize = New System.Drawing.Size(674, 392)
            Me.Controls.Add(Me.btnCancel)
            Me.Controls.Add(Me.Label10)
            Me.Controls.Add(Me.txtReportEmail)
            Me.Controls.Add(Me.cmbMailPriority)
            Me.Controls.Add(Me.Label4)
            Me.Controls.Add(Me.numMailInterval)
            Me.Controls.Add(Me.chkMailInterval)
            Me.Controls.Add(Me.numMailLimit)
            Me.Controls.Add(Me.chkMailLimit)
            Me.Controls.Add(Me.Label3)
            Me.Controls.Add(Me.txtMailCC)
            Me.Controls.Add(Me.btnSave)
            Me.Controls.Add(Me.chkRequireMDN)
            Me.Controls.Add(Me.chkRequireDSN)
            Me.Controls.Add(Me.Label1)
            Me.Controls.Add(Me.txtMailRespondTo)
            Me.Controls.Add(Me.Label2)
            Me.Controls.Add(Me.txtMailAddress)
            Me.Controls.Add(Me.cmbMailEncryption)
            Me.Controls.Add(Me.btnMailTest)
            Me.Controls.Add(Me.Label9)
            Me.Controls.Add(Me.txtMailFrom)
            Me.Controls.Add(Me.Label8)
            Me.Controls.Add(Me.txtMailPort)
            Me.Controls.Add(Me.Label5)
            Me.Controls.Add(Me.txtMailPassword)
            Me.Controls.Add(Me.txtMailServer)
            Me.Controls.Add(Me.Label6)
            Me.Controls.Add(Me.Label7)
            Me.Controls.Add(Me.txtMailUsername)
            Me.Controls.Add(Me.ShapeContainer1)
            Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
            Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
            Me.KeyPreview = True
            Me.MaximizeBox = False
            Me.MinimizeBox = False
            Me.Name = "EnvelopeSettingForm"
            Me.ShowIcon = False
            Me.ShowInTaskbar = False
            Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
            Me.Text = "메일 설정"
            CType(Me.numMailInterval, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.numMailLimit, System.ComponentModel.ISupportInitialize).EndInit()
            Me.ResumeLayout(False)
            Me.PerformLayout()

        End Sub
        Friend WithEvents btnMailTest As System.Windows.Forms.Button
        Friend WithEvents Label9 As System.Windows.Forms.Label
        Friend WithEvents txtMailFrom As System.Windows.Forms.TextBox
        Friend WithEvents Label8 As System.Windows.Forms.Label
        Friend WithEvents txtMailPort As System.Windows.Forms.TextBox
        Friend WithEvents Label5 As System.Windows.Forms.Label
        Friend WithEvents txtMailPassword As System.Windows.Forms.TextBox
        Friend WithEvents txtMailServer As System.Windows.Forms.TextBox
        Friend WithEvents Label6 As System.Windows.Forms.Label
        Friend WithEvents Label7 As System.Windows.Forms.Label
        Friend WithEvents txtMailUsername As System.Windows.Forms.TextBox
        Friend WithEvents cmbMailEncryption As System.Windows.Forms.ComboBox
        Friend WithEvents Label2 As System.Windows.Forms.Label
        Friend WithEvents txtMailAddress As System.Windows.Forms.TextBox
        Friend WithEvents Label1 As System.Windows.Forms.Label
        Friend WithEvents txtMailRespondTo As System.Windows.Forms.TextBox
        Friend WithEvents chkRequireDSN As System.Windows.Forms.CheckBox
        Friend WithEvents chkRequireMDN As System.Windows.Forms.CheckBox
        Friend WithEvents btnSave As System.Windows.Forms.Button
        Friend WithEvents Label3 As System.Windows.Forms.Label
        Friend WithEvents txtMailCC As System.Windows.Forms.TextBox
        Friend WithEvents numMailInterval As System.Windows.Forms.NumericUpDown
        Friend WithEvents chkMailInterval As System.Windows.Forms.CheckBox
        Friend WithEvents numMailLimit As System.Windows.Forms.NumericUpDown
        Friend WithEvents chkMailLimit As System.Windows.Forms.CheckBox
        Friend WithEvents LineShape1 As Microsoft.VisualBasic.PowerPacks.LineShape
        Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
        Friend WithEvents cmbMailPriority As System.Windows.Forms.ComboBox
        Friend WithEvents Label4 As System.Windows.Forms.Label
        Friend WithEvents Label10 As System.Windows.Forms.Label
        Friend WithEvents txtReportEmail As System.Windows.Forms.TextBox
        Friend WithEvents btnCancel As System.Windows.Forms.Button
    End Class
End Namespace
