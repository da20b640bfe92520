Namespace ConfigTool
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormHistoria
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
        Me.btnClose = New System.Windows.Forms.Button()
        Me.dgHistoria = New System.Windows.Forms.DataGridView()
        Me.colDataWys = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colTyp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colStatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colOpoznienie = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colWartosc2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colWartoscPierwotna = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colStanowisko = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.dgHistoria, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnClose
        '
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Location = New System.Drawing.Point(355, 321)
        Me.btnClose.Name = "btnZamknij"
        Me.btnClose.Size = New System.Drawing.Size(75, 23)
        Me.btnClose.TabIndex = 2
        Me.btnClose.Text = "Zamknij"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'dgHistoria
        '
        Me.dgHistoria.AllowUserToAddRows = False
        Me.dgHistoria.AllowUserToDeleteRows = False
        Me.dgHistoria.AllowUserToResizeRows = False
        Me.dgHistoria.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dgHistoria.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgHistoria.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgHistoria.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colDataWys, Me.colTyp, Me.colStatus, Me.colOpoznienie, Me.colWartosc2, Me.colWartoscPierwotna, Me.colStanowisko})
        Me.dgHistoria.Location = New System.Drawing.Point(12, 12)
        Me.dgHistoria.Name = "dgDostepy"
        Me.dgHistoria.ReadOnly = True
        Me.dgHistoria.RowHeadersVisible = False
        Me.dgHistoria.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dgHistoria.Size = New System.Drawing.Size(743, 303)
        Me.dgHistoria.TabIndex = 3
        '
        'colDataWys
        '
        Me.colDataWys.DataPropertyName = "DataWys"
        Me.colDataWys.HeaderText = "DataWys"
        Me.colDataWys.Name = "colID"
        Me.colDataWys.ReadOnly = True
        '
        'colTyp
        '
        Me.colTyp.DataPropertyName = "Typ"
        Me.colTyp.HeaderText = "Typ"
        Me.colTyp.Name = "colTyp"
        Me.colTyp.ReadOnly = True
        '
        'colStatus
        '
        Me.colStatus.DataPropertyName = "Status"
        Me.colStatus.HeaderText = "Status"
        Me.colStatus.Name = "colStatus"
        Me.colStatus.ReadOnly = True
        '
        'colOpoznienie
        '
        Me.colOpoznienie.DataPropertyName = "Opoznienie"
        Me.colOpoznienie.HeaderText = "Opoznienie"
        Me.colOpoznienie.Name = "colOpoznienie"
        Me.colOpoznienie.ReadOnly = True
        '
        'colWartosc2
        '
        Me.colWartosc2.DataPropertyName = "Wartosc"
        Me.colWartosc2.HeaderText = "Wartosc"
        Me.colWartosc2.Name = "colWartosc"
        Me.colWartosc2.ReadOnly = True
        '
        'colWartoscPierwotna
        '
        Me.colWartoscPierwotna.DataPropertyName = "WartoscPierwotna"
        Me.colWartoscPierwotna.HeaderText = "WartoscPierwotna"
        Me.colWartoscPierwotna.Name = "colWartoscPierwotna"
        Me.colWartoscPierwotna.ReadOnly = True
        '
        'colStanowisko
        '
        Me.colStanowisko.DataPropertyName = "Stanowisko"
        Me.colStanowisko.HeaderText = "Stanowisko"
        Me.colStanowisko.Name = "colStanowisko"
        Me.colStanowisko.ReadOnly = True
        '
        'FormHistoria
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(767, 356)
        Me.Controls.Add(Me.dgHistoria)
        Me.Controls.Add(Me.btnClose)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormHistoria"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Historia"
        CType(Me.dgHistoria, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents dgHistoria As System.Windows.Forms.DataGridView
    Friend WithEvents colDataWys As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colTyp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colStatus As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colOpoznienie As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colWartosc2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colWartoscPierwotna As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colStanowisko As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
End Namespace
