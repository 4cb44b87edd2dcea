Partial Class FRMEFMSG1
    Inherits SytaVan.FRM__CHIL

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

    Private Sub InitializeComponent()
        Me.cmdOk = New NTSButton
        Me.lbMsg = New NTSLabel
        Me.lbMsgb = New NTSLabel
        Me.ckMessaggio = New NTSCheckBox
        CType(Me.ckMessaggio.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'frmPopup
        '
        Me.frmPopup.Appearance.BackColor = System.Drawing.SystemColors.Info
        Me.frmPopup.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.frmPopup.Appearance.Options.UseBackColor = True
        Me.frmPopup.Appearance.Options.UseImage = True
        '
        'cmdOk
        '
        Me.cmdOk.Location = New System.Drawing.Point(478, 217)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(188, 24)
        Me.cmdOk.TabIndex = 657
        Me.cmdOk.Text = "&Procedi"
        '
        'lbMsg
        '
        Me.lbMsg.BackColor = System.Drawing.Color.Transparent
        Me.lbMsg.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lbMsg.ForeColor = System.Drawing.Color.Red
        Me.lbMsg.Location = New System.Drawing.Point(2, 9)
        Me.lbMsg.Name = "lbMsg"
        Me.lbMsg.NTSDbField = ""
        Me.lbMsg.Size = New System.Drawing.Size(664, 18)
        Me.lbMsg.TabIndex = 659
        Me.lbMsg.Text = "ATTENZIONE!"
        Me.lbMsg.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lbMsg.UseMnemonic = False
        '
        'lbMsgb
        '
        Me.lbMsgb.BackColor = System.Drawing.Color.Transparent
        Me.lbMsgb.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lbMsgb.Location = New System.Drawing.Point(5, 36)
        Me.lbMsgb.Name = "lbMsgb"
        Me.lbMsgb.NTSDbField = ""
        Me.lbMsgb.Size = New System.Drawing.Size(661, 167)
        Me.lbMsgb.TabIndex = 660
        Me.lbMsgb.Text = "Avviso"
        Me.lbMsgb.UseMnemonic = False
        '
        'ckMessaggio
        '
        Me.ckMessaggio.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckMessaggio.Location = New System.Drawing.Point(12, 217)
        Me.ckMessaggio.Name = "ckMessaggio"
        Me.ckMessaggio.NTSCheckValue = "S"
        Me.ckMessaggio.NTSUnCheckValue = "N"
        Me.ckMessaggio.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.ckMessaggio.Properties.Appearance.Options.UseBackColor = True
        Me.ckMessaggio.Properties.Caption = "Non visualizzare più questo messaggio"
        Me.ckMessaggio.Size = New System.Drawing.Size(211, 19)
        Me.ckMessaggio.TabIndex = 661
        '
        'FRMEFMSG1
        '
        Me.AcceptButton = Me.cmdOk
        Me.ClientSize = New System.Drawing.Size(668, 248)
        Me.ControlBox = False
        Me.Controls.Add(Me.ckMessaggio)
        Me.Controls.Add(Me.lbMsgb)
        Me.Controls.Add(Me.lbMsg)
        Me.Controls.Add(Me.cmdOk)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FRMEFMSG1"
        Me.Text = "TELEMATICO OPERAZIONI RILEVANTI IVA"
        CType(Me.ckMessaggio.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Public WithEvents cmdOk As NTSButton
    Public WithEvents lbMsg As NTSLabel
    Public WithEvents lbMsgb As NTSLabel
    Public WithEvents ckMessaggio As NTSCheckBox
End Class
