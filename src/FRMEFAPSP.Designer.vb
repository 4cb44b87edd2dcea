Imports BN__CHIL
Imports BE__CZOO
Imports BE__BASN
Partial Class FRMEFAPSP
    Inherits FRM__CHIL

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    Public WithEvents pnControlli As NTSPanel
    Public WithEvents pnPulsanti As NTSPanel

#Region "Visual comp"
    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    Public Overridable Sub InitializeComponent()
        Me.cmdAnnulla = New NTSButton
        Me.cmdOk = New NTSButton
        Me.lbIdelab = New NTSLabel
        Me.edIdelab = New NTSTextBoxNum
        Me.lbDescriz = New NTSLabel
        Me.pnControlli = New NTSPanel
        Me.pnPulsanti = New NTSPanel
        CType(Me.edIdelab.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnControlli, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnControlli.SuspendLayout()
        CType(Me.pnPulsanti, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnPulsanti.SuspendLayout()
        Me.SuspendLayout()
        '
        'frmPopup
        '
        Me.frmPopup.Appearance.BackColor = System.Drawing.SystemColors.Info
        Me.frmPopup.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.frmPopup.Appearance.Options.UseBackColor = True
        Me.frmPopup.Appearance.Options.UseImage = True
        '
        'frmAuto
        '
        Me.frmAuto.Appearance.BackColor = System.Drawing.Color.Black
        Me.frmAuto.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.frmAuto.Appearance.Options.UseBackColor = True
        Me.frmAuto.Appearance.Options.UseImage = True
        '
        'cmdAnnulla
        '
        Me.cmdAnnulla.ImageText = ""
        Me.cmdAnnulla.Location = New System.Drawing.Point(6, 37)
        Me.cmdAnnulla.Name = "cmdAnnulla"
        Me.cmdAnnulla.Size = New System.Drawing.Size(123, 24)
        Me.cmdAnnulla.TabIndex = 1
        Me.cmdAnnulla.Text = "&Annulla"
        '
        'cmdOk
        '
        Me.cmdOk.ImageText = ""
        Me.cmdOk.Location = New System.Drawing.Point(6, 8)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(123, 24)
        Me.cmdOk.TabIndex = 2
        Me.cmdOk.Text = "&Conferma"
        '
        'lbIdelab
        '
        Me.lbIdelab.AutoSize = True
        Me.lbIdelab.BackColor = System.Drawing.Color.Transparent
        Me.lbIdelab.Location = New System.Drawing.Point(14, 11)
        Me.lbIdelab.Name = "lbIdelab"
        Me.lbIdelab.NTSDbField = ""
        Me.lbIdelab.Size = New System.Drawing.Size(83, 13)
        Me.lbIdelab.TabIndex = 10
        Me.lbIdelab.Text = "N° Elaborazione"
        Me.lbIdelab.Tooltip = ""
        Me.lbIdelab.UseMnemonic = False
        '
        'edIdelab
        '
        Me.edIdelab.Cursor = System.Windows.Forms.Cursors.Default
        Me.edIdelab.EditValue = "0"
        Me.edIdelab.Location = New System.Drawing.Point(106, 8)
        Me.edIdelab.Name = "edIdelab"
        Me.edIdelab.NTSDbField = ""
        Me.edIdelab.NTSFormat = "0"
        Me.edIdelab.NTSForzaVisZoom = False
        Me.edIdelab.NTSOldValue = ""
        Me.edIdelab.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edIdelab.Properties.Appearance.Options.UseBackColor = True
        Me.edIdelab.Properties.Appearance.Options.UseTextOptions = True
        Me.edIdelab.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edIdelab.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edIdelab.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edIdelab.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.edIdelab.Properties.MaxLength = 9
        Me.edIdelab.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edIdelab.Size = New System.Drawing.Size(90, 20)
        Me.edIdelab.TabIndex = 11
        '
        'lbDescriz
        '
        Me.lbDescriz.BackColor = System.Drawing.Color.Transparent
        Me.lbDescriz.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbDescriz.Location = New System.Drawing.Point(202, 8)
        Me.lbDescriz.Name = "lbDescriz"
        Me.lbDescriz.NTSDbField = ""
        Me.lbDescriz.Size = New System.Drawing.Size(337, 52)
        Me.lbDescriz.TabIndex = 51
        Me.lbDescriz.Tooltip = ""
        Me.lbDescriz.UseMnemonic = False
        '
        'pnControlli
        '
        Me.pnControlli.AllowDrop = True
        Me.pnControlli.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnControlli.Appearance.Options.UseBackColor = True
        Me.pnControlli.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnControlli.Controls.Add(Me.lbDescriz)
        Me.pnControlli.Controls.Add(Me.edIdelab)
        Me.pnControlli.Controls.Add(Me.lbIdelab)
        Me.pnControlli.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnControlli.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnControlli.Location = New System.Drawing.Point(0, 0)
        Me.pnControlli.Name = "pnControlli"
        Me.pnControlli.NTSActiveTrasparency = True
        Me.pnControlli.Size = New System.Drawing.Size(545, 69)
        Me.pnControlli.TabIndex = 9
        Me.pnControlli.Text = "NtsPanel1"
        '
        'pnPulsanti
        '
        Me.pnPulsanti.AllowDrop = True
        Me.pnPulsanti.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnPulsanti.Appearance.Options.UseBackColor = True
        Me.pnPulsanti.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnPulsanti.Controls.Add(Me.cmdOk)
        Me.pnPulsanti.Controls.Add(Me.cmdAnnulla)
        Me.pnPulsanti.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnPulsanti.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnPulsanti.Location = New System.Drawing.Point(545, 0)
        Me.pnPulsanti.Name = "pnPulsanti"
        Me.pnPulsanti.NTSActiveTrasparency = True
        Me.pnPulsanti.Size = New System.Drawing.Size(135, 69)
        Me.pnPulsanti.TabIndex = 52
        Me.pnPulsanti.Text = "NtsPanel1"
        '
        'FRMEFAPSP
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(680, 69)
        Me.Controls.Add(Me.pnControlli)
        Me.Controls.Add(Me.pnPulsanti)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FRMEFAPSP"
        Me.Text = "APRI ELABORAZIONE"
        CType(Me.edIdelab.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnControlli, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnControlli.ResumeLayout(False)
        Me.pnControlli.PerformLayout()
        CType(Me.pnPulsanti, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnPulsanti.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

    Public WithEvents cmdAnnulla As NTSButton
    Public WithEvents cmdOk As NTSButton
    Public WithEvents lbIdelab As NTSLabel
    Public WithEvents edIdelab As NTSTextBoxNum
    Public WithEvents lbDescriz As NTSLabel
End Class
