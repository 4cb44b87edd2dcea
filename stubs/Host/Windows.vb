' Stand-ins for the host's own windows: the zoom (lookup) window, a small information window
' (printer set-up, help) and the window of the other host programs that the module opens
' (customer/supplier card, accounting entry, notional invoice), which shows the data it was
' asked to open.
Namespace SytaVan
    ''' <summary>Lists the rows of a table; OK (a double click, Return) chooses the focused row's code.</summary>
    Public Class FRMZOOM
        Inherits Form
        Public ReadOnly grLista As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False, .SelectionMode = DataGridViewSelectionMode.FullRowSelect, .MultiSelect = False}
        Public ReadOnly cmdOk As New Button With {.Text = "&Ok", .DialogResult = DialogResult.OK}
        Public ReadOnly cmdAnnulla As New Button With {.Text = "&Annulla", .DialogResult = DialogResult.Cancel}

        Public Sub New(ByVal strZoom As String, ByVal dt As DataTable)
            Text = "Zoom " & strZoom
            Size = New Size(560, 400)
            StartPosition = FormStartPosition.CenterScreen
            Dim pn As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 34, .FlowDirection = FlowDirection.RightToLeft}
            pn.Controls.AddRange(New Control() {cmdAnnulla, cmdOk})
            Controls.Add(grLista)
            Controls.Add(pn)
            AcceptButton = cmdOk
            CancelButton = cmdAnnulla
            grLista.DataSource = dt
            AddHandler grLista.CellDoubleClick, Sub(s, e)
                                                    If e.RowIndex >= 0 Then DialogResult = DialogResult.OK
                                                End Sub
        End Sub

        ''' <summary>The code of the focused row.</summary>
        Public ReadOnly Property Scelto As String
            Get
                If grLista.CurrentRow Is Nothing Then Return ""
                Return CLN__STD.NTSCStr(grLista.CurrentRow.Cells(0).Value)
            End Get
        End Property

        ''' <summary>Return in the list chooses the focused row, as OK does.</summary>
        Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
            If keyData = Keys.Return AndAlso grLista.ContainsFocus Then
                DialogResult = DialogResult.OK
                Return True
            End If
            Return MyBase.ProcessCmdKey(msg, keyData)
        End Function

        ''' <summary>Focuses the row with the given code.</summary>
        Public Sub Seleziona(ByVal strCodice As String)
            For Each r As DataGridViewRow In grLista.Rows
                If CLN__STD.NTSCStr(r.Cells(0).Value) = strCodice Then grLista.CurrentCell = r.Cells(0)
            Next
        End Sub

        Protected Overrides Sub OnShown(ByVal e As EventArgs)
            MyBase.OnShown(e)
            FRM__CHIL.ApplicaHookTest(Me)
        End Sub
    End Class

    ''' <summary>A small window that says what the host was asked to do.</summary>
    Public Class FRMHOSTINFO
        Inherits Form
        Public ReadOnly edTesto As New TextBox With {.Dock = DockStyle.Fill, .Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Both, .WordWrap = False}

        Public Sub New(ByVal strTitolo As String, ByVal strTesto As String)
            Text = strTitolo
            Size = New Size(460, 180)
            StartPosition = FormStartPosition.CenterScreen
            edTesto.Text = strTesto
            Dim cmdOk As New Button With {.Text = "&Ok", .DialogResult = DialogResult.OK, .Dock = DockStyle.Bottom}
            AddHandler cmdOk.Click, Sub() Close()
            Controls.Add(edTesto)
            Controls.Add(cmdOk)
            AcceptButton = cmdOk
        End Sub

        Protected Overrides Sub OnShown(ByVal e As EventArgs)
            MyBase.OnShown(e)
            If Modal Then FRM__CHIL.ApplicaHookTest(Me)
        End Sub
    End Class

    ''' <summary>Another host program opened on a key: the card of an account ("APRI;type;account") or the movements of a registration ("APRI;date;number").</summary>
    Public Class FRMHOSTPROG
        Inherits Form
        Public ReadOnly Programma As String
        Public ReadOnly Chiave As String
        Public ReadOnly Dati As DataTable

        Public Sub New(ByVal oMenu As CLE__MENU, ByVal strProgramma As String, ByVal strDitta As String, ByVal strOpzioni As String)
            Programma = strProgramma
            Chiave = strOpzioni
            Dim p As String() = (If(strOpzioni, "") & ";;;").Split(";"c)
            Dim db As CLDB__APP.CLA__DBAS = CType(oMenu.App.Db, CLDB__APP.CLA__DBAS)
            Select Case strProgramma
                Case "BS--CLIE"
                    Text = "Anagrafica clienti/fornitori - conto " & p(2)
                    Dati = db.OpenRecordset("SELECT * FROM anagra WHERE codditt = @p0 AND an_conto = @p1", strDitta, CLN__STD.NTSCInt(p(2)))
                Case Else
                    Text = If(strProgramma = "BSCGFTFG", "Fattura figurativa", "Prima nota") & " - registrazione " & p(2) & " del " & p(1)
                    Dati = db.OpenRecordset("SELECT * FROM moviva WHERE codditt = @p0 AND mi_datreg = @p1 AND mi_numreg = @p2", strDitta, CLN__STD.NTSCDate(p(1)), CLN__STD.NTSCInt(p(2)))
            End Select
            Size = New Size(700, 300)
            Controls.Add(New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False, .DataSource = Dati})
            Controls.Add(New Label With {.Dock = DockStyle.Top, .Text = strProgramma & "  " & strOpzioni})
        End Sub
    End Class
End Namespace
