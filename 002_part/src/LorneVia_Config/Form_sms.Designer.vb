Namespace LorneVia_Config
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_sms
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_sms))
        Me.btnSendTestSMS = New System.Windows.Forms.Button()
        Me.txtSMSPhone = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.btnSMSSettings = New System.Windows.Forms.Button()
        Me.selSMSMode = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'btnSendTestSMS
        '
        Me.btnSendTestSMS.Location = New System.Drawing.Point(164, 105)
        Me.btnSendTestSMS.Name = "btnSendTestSMS"
        Me.btnSendTestSMS.Size = New System.Drawing.Size(141, 23)
        Me.btnSendTestSMS.TabIndex = 37
        Me.btnSendTestSMS.Text = "Send test sms"
        Me.btnSendTestSMS.UseVisualStyleBackColor = True
        '
        'txtSMSPhone
        '
        Me.txtSMSPhone.Location = New System.Drawing.Point(169, 59)
        Me.txtSMSPhone.Name = "txtSMSPhone"
        Me.txtSMSPhone.Size = New System.Drawing.Size(291, 20)
        Me.txtSMSPhone.TabIndex = 36
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(32, 62)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(62, 13)
        Me.Label20.TabIndex = 33
        Me.Label20.Text = "SMS phone"
        '
        'btnSMSSettings
        '
        Me.btnSMSSettings.Location = New System.Drawing.Point(375, 21)
        Me.btnSMSSettings.Name = "btnSMSSettings"
        Me.btnSMSSettings.Size = New System.Drawing.Size(85, 23)
        Me.btnSMSSettings.TabIndex = 35
        Me.btnSMSSettings.Text = "Settings..."
        Me.btnSMSSettings.UseVisualStyleBackColor = True
        '
        'selSMSMode
        '
        Me.selSMSMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.selSMSMode.FormattingEnabled = True
        Me.selSMSMode.Location = New System.Drawing.Point(169, 22)
        Me.selSMSMode.Name = "selSMSMode"
        Me.selSMSMode.Size = New System.Drawing.Size(200, 21)
        Me.selSMSMode.TabIndex = 34
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(32, 25)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(126, 13)
        Me.Label12.TabIndex = 32
        Me.Label12.Text = "Posting on wall account:"
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(83, 105)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 23)
        Me.btnSave.TabIndex = 38
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(311, 105)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.TabIndex = 39
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'Form_sms
        '
        Me.AcceptButton = Me.btnSave
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(497, 154)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnSendTestSMS)
        Me.Controls.Add(Me.txtSMSPhone)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.btnSMSSettings)
        Me.Controls.Add(Me.selSMSMode)
        Me.Controls.Add(Me.Label12)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_sms"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "SMS settings"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnSendTestSMS As System.Windows.Forms.Button
    Friend WithEvents txtSMSPhone As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents btnSMSSettings As System.Windows.Forms.Button
    Friend WithEvents selSMSMode As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
End Namespace
