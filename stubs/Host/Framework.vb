' Stand-in for the host program's framework: the base form of its child programs, the
' application and menu objects, the entity base class, the helper classes and the shared
' function module. The activation key is a reseller key with no VAT number and the company
' has no extended module; only a test may set other values.
Imports System.IO
Imports System.Reflection

Namespace SytaVan
    Public Enum EnumModuliExt
        ANG = 1
        BL = 2
        SP = 4
    End Enum

    Public Class NTSEventArgs
        Inherits EventArgs
        Public Property Message As String = ""
    End Class

    Public Delegate Sub NTSEventHandler(ByVal sender As Object, ByRef e As NTSEventArgs)

    Public Class CLE__CLDP
    End Class

    Public Class CLE__EVNT
    End Class

    ''' <summary>Parameters of a zoom (lookup) window.</summary>
    Public Class CLE__PATB
        Public bVisGriglia As Boolean
        Public strTipo As String = ""
        Public bTipoProposto As Boolean
    End Class

    ''' <summary>The activation key: bRive is "N" for a final user, and its VAT number is that of the licensee.</summary>
    Public Class ActKeyInfo
        Public bRive As String = "S"
        Public strPartitaIva As String = ""
    End Class

    ''' <summary>The running application: company, folders, database, message boxes.</summary>
    Public Class CLE__APP
        ''' <summary>Answers a test queues for the next message boxes, and the texts they showed.</summary>
        Public Shared ReadOnly RisposteTest As New Queue(Of DialogResult)
        Public Shared ReadOnly MessaggiTest As New List(Of String)
        Public Shared InTest As Boolean

        Public Ditta As String = ""
        Public ServerDir As String = ""
        Public NetDir As String = ""
        Public ChildImageDir As String = ""
        Public ErrorLogFile As String = ""
        ''' <summary>Folder of the printer stand-in: a printed report is a text file there.</summary>
        Public PrintDir As String = ""
        Public InfoError As String = ""
        Public FormatImporti As String = "#,##0.00"
        Public NomeProcedura As String = "Contabilità"
        Public Db As Object
        Public ActKey As New ActKeyInfo

        ''' <summary>The text, with the bars that mark its values for translation taken out.</summary>
        Public Function Tr(ByVal frm As Object, ByVal lId As Long, ByVal strText As String) As String
            Return strText.Replace("|", "")
        End Function

        ''' <summary>Shows a message box, or in a test takes the next queued answer (else the default button).</summary>
        Friend Shared Function Mostra(ByVal strMsg As String, ByVal buttons As MessageBoxButtons, ByVal icon As MessageBoxIcon, ByVal def As MessageBoxDefaultButton) As DialogResult
            If InTest Then
                MessaggiTest.Add(strMsg)
                If RisposteTest.Count > 0 Then Return RisposteTest.Dequeue()
                If buttons = MessageBoxButtons.OK Then Return DialogResult.OK
                If def = MessageBoxDefaultButton.Button2 Then Return DialogResult.No
                Return DialogResult.Yes
            End If
            Dim filtro As New SenzaTastoI
            Application.AddMessageFilter(filtro)
            Try
                Return MessageBox.Show(strMsg, "Messaggio", buttons, icon, def)
            Finally
                Application.RemoveMessageFilter(filtro)
            End Try
        End Function

        ''' <summary>Mono's message box fails on the key I (its Ignore key) when it has fewer than three buttons, and the dialog is lost: the key is dropped while a box is shown.</summary>
        Private Class SenzaTastoI
            Implements IMessageFilter
            Public Function PreFilterMessage(ByRef m As Message) As Boolean Implements IMessageFilter.PreFilterMessage
                Return m.Msg = &H102 AndAlso Char.ToUpperInvariant(ChrW(m.WParam.ToInt32)) = "I"c
            End Function
        End Class

        Public Sub MsgBoxInfo(ByVal strMsg As String)
            Mostra(strMsg, MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        End Sub
        Public Sub MsgBoxErr(ByVal strMsg As String)
            Mostra(strMsg, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        End Sub
        Public Function MsgBoxInfoYesNo_DefYes(ByVal strMsg As String) As DialogResult
            Return Mostra(strMsg, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
        End Function
        Public Function MsgBoxInfoYesNo_DefNo(ByVal strMsg As String) As DialogResult
            Return Mostra(strMsg, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        End Function
        Public Function MsgBoxInfoYesNoCancel_DefYes(ByVal strMsg As String) As DialogResult
            Return Mostra(strMsg, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
        End Function

        ''' <summary>2: Italian VAT number (11 digits, check digit); 3: fiscal code (16 characters, check letter) or an 11-digit one.</summary>
        Public Function CheckCfpi(ByVal nTipo As Integer, ByVal strValore As String) As Boolean
            Dim s As String = If(strValore, "").Trim.ToUpper
            If s.Length = 11 AndAlso s.All(AddressOf Char.IsDigit) Then
                Dim tot As Integer = 0
                For i As Integer = 0 To 9
                    Dim d As Integer = AscW(s(i)) - 48
                    If i Mod 2 = 1 Then d = If(d * 2 > 9, d * 2 - 9, d * 2)
                    tot += d
                Next
                Return (10 - tot Mod 10) Mod 10 = AscW(s(10)) - 48
            End If
            If nTipo <> 3 OrElse s.Length <> 16 OrElse Not s.All(AddressOf Char.IsLetterOrDigit) Then Return False
            Dim dispari As Integer() = {1, 0, 5, 7, 9, 13, 15, 17, 19, 21, 2, 4, 18, 20, 11, 3, 6, 8, 12, 14, 16, 10, 22, 25, 24, 23}
            Dim somma As Integer = 0
            For i As Integer = 0 To 14
                Dim v As Integer = If(Char.IsDigit(s(i)), AscW(s(i)) - 48, AscW(s(i)) - 65)
                somma += If(i Mod 2 = 0, dispari(v), v)
            Next
            Return ChrW(65 + somma Mod 26) = s(15)
        End Function
    End Class

    ''' <summary>The host menu: company settings, table lookups, modules and the other host programs.</summary>
    Public Class CLE__MENU
        Private ReadOnly m_app As CLE__APP
        Public oCleComm As Object
        ''' <summary>Extended modules of the company (EnumModuliExt bits); none unless a test sets them.</summary>
        Public ModuliExt As Integer

        Public Sub New(ByVal app As CLE__APP)
            m_app = app
        End Sub

        Public ReadOnly Property App As CLE__APP
            Get
                Return m_app
            End Get
        End Property

        Private ReadOnly Property Db As CLDB__APP.CLA__DBAS
            Get
                Return CType(m_app.Db, CLDB__APP.CLA__DBAS)
            End Get
        End Property

        ''' <summary>Makes the application, opens (or creates) its database and returns the menu; the arguments are --ditta, --db, --images, --log, --print.</summary>
        Public Shared Function Avvia(ByVal args As String()) As CLE__MENU
            Dim cfg As Func(Of String, String, String) =
                Function(k, def)
                    Dim i As Integer = Array.IndexOf(args, "--" & k)
                    If i >= 0 AndAlso i + 1 < args.Length Then Return args(i + 1)
                    Return If(System.Configuration.ConfigurationManager.AppSettings(k), def)
                End Function
            Dim baseDir As String = AppDomain.CurrentDomain.BaseDirectory
            Dim app As New CLE__APP
            app.Ditta = cfg("ditta", "DEMO")
            app.ServerDir = baseDir
            app.NetDir = baseDir
            app.ChildImageDir = Path.GetFullPath(Path.Combine(baseDir, cfg("images", "images")))
            app.ErrorLogFile = Path.GetFullPath(Path.Combine(baseDir, cfg("log", Path.Combine("log", "errori.log"))))
            app.PrintDir = Path.GetFullPath(Path.Combine(baseDir, cfg("print", "print")))
            Directory.CreateDirectory(Path.GetDirectoryName(app.ErrorLogFile))
            app.Db = New CLDB__APP.CLA__DBAS(Path.GetFullPath(Path.Combine(baseDir, cfg("db", Path.Combine("data", "contabilita.db")))))
            Return New CLE__MENU(app)
        End Function

        ''' <summary>Opens a child program as the host does: the form of the named assembly, initialised for the company.</summary>
        Public Function ApriProgramma(ByVal strBnDll As String, ByVal strForm As String) As Form
            Dim frm As Object = Assembly.Load(strBnDll).CreateInstance("SytaVan." & strForm)
            If Not frm.Init(Me, New CLE__CLDP, m_app.Ditta) Then Return Nothing
            Return CType(frm, Form)
        End Function

        Public Function Remoting(ByVal strBusDll As String, ByRef strRemoteServer As String, ByRef strRemotePort As String) As Boolean
            Return False
        End Function

        Public Function ModuliExtDittaDitt(ByVal strDitta As String) As Integer
            Return ModuliExt
        End Function

        Public Sub SaveSettingBus(ByVal strProg As String, ByVal strSection As String, ByVal strSubSection As String, ByVal strKey As String, ByVal strValue As String, ByVal s6 As String, ByVal s7 As String, ByVal s8 As String, ByVal s9 As String)
            Db.Execute("INSERT OR REPLACE INTO settings (codditt, programma, sezione, sottosezione, chiave, valore) VALUES (@p0, @p1, @p2, @p3, @p4, @p5)",
                       m_app.Ditta, strProg, strSection, strSubSection, strKey, strValue)
        End Sub

        Public Function GetSettingBusDitt(ByVal strDitta As String, ByVal strProg As String, ByVal strSection As String, ByVal strSubSection As String, ByVal strKey As String, ByVal strDefault As String, ByVal s7 As String, ByVal s8 As String) As String
            Dim v As Object = Db.ExecuteScalar("SELECT valore FROM settings WHERE codditt = @p0 AND programma = @p1 AND sezione = @p2 AND sottosezione = @p3 AND chiave = @p4",
                                              strDitta, strProg, strSection, strSubSection, strKey)
            Return If(v Is Nothing OrElse IsDBNull(v), strDefault, v.ToString)
        End Function

        ''' <summary>Reads the row of a coded table (TABANAZ by company, ANAGRA by account, COMUNI by code, TABSTAT by state); False when there is none.</summary>
        Public Function ValCodiceDb(ByVal strCodice As String, ByVal strDitta As String, ByVal strTabella As String, ByVal strTipo As String, ByVal s5 As String, ByRef dttOut As DataTable, ByVal s7 As String, ByVal s8 As String, ByVal s9 As String) As Boolean
            Dim sql As String
            Select Case strTabella.ToUpper
                Case "TABANAZ" : sql = "SELECT * FROM tabanaz WHERE codditt = @p0"
                Case "ANAGRA" : sql = "SELECT * FROM anagra WHERE codditt = @p1 AND an_conto = @p0"
                Case "COMUNI" : sql = "SELECT * FROM comuni WHERE co_codcomu = @p0"
                Case "TABSTAT" : sql = "SELECT * FROM tabstat WHERE tb_codstat = @p0"
                Case Else : Return False
            End Select
            Dim dt As DataTable = Db.OpenRecordset(sql, strCodice.Trim, strDitta)
            If dttOut Is Nothing Then dttOut = New DataTable
            dttOut.Clear()
            dttOut.Merge(dt, False, MissingSchemaAction.Add)
            Return dt.Rows.Count > 0
        End Function

        ''' <summary>Opens another host program (customer card, accounting entry, notional invoice) on the key it is given.</summary>
        Public Sub RunChild(ByVal strBusDll As String, ByVal strClass As String, ByVal strCaption As String, ByVal strDitta As String, ByVal s5 As String, ByVal strBnDll As String, ByVal oParam As Object, ByVal strOpzioni As String, ByVal b9 As Boolean, ByVal b10 As Boolean)
            Dim w As New FRMHOSTPROG(Me, strBusDll, strDitta, strOpzioni)
            w.Show()
        End Sub

        ''' <summary>The report engine: prints the rows of the report's data set, each followed by its child rows;
        ''' 0 shows them in a preview window, 1 sends them to the printer (a text file in PrintDir, whose path it returns).</summary>
        Public Function ReportStampa(ByVal frm As Form, ByVal strReport As String, ByVal strTitolo As String, ByVal dsDati As DataSet, ByVal nDestinazione As Integer) As String
            Dim sb As New System.Text.StringBuilder(strTitolo & vbCrLf)
            Dim scrivi As Action(Of DataRow, Integer) = Nothing
            scrivi = Sub(r, nLivello)
                         Dim campi As New List(Of String)
                         For Each c As DataColumn In r.Table.Columns
                             Dim v As Object = r(c)
                             If TypeOf v Is Date Then v = CDate(v).ToShortDateString
                             If IsNumeric(v) AndAlso Not TypeOf v Is String AndAlso CLN__STD.NTSCDec(v) = 0 Then v = ""
                             If c.ColumnMapping <> MappingType.Hidden AndAlso CLN__STD.NTSCStr(v).Trim <> "" Then campi.Add(c.ColumnName & ": " & CLN__STD.NTSCStr(v).Trim)
                         Next
                         sb.AppendLine(New String(" "c, nLivello * 4) & String.Join("  ", campi))
                         For Each rel As DataRelation In r.Table.ChildRelations
                             For Each figlio As DataRow In r.GetChildRows(rel)
                                 scrivi(figlio, nLivello + 1)
                             Next
                         Next
                     End Sub
            For Each t As DataTable In dsDati.Tables
                If t.ParentRelations.Count > 0 Then Continue For
                For Each r As DataRow In t.Rows
                    scrivi(r, 0)
                Next
            Next
            If nDestinazione = 0 Then
                Using w As New FRMHOSTINFO("Anteprima di stampa - " & strTitolo, sb.ToString)
                    w.Size = New Size(900, 600)
                    w.ShowDialog()
                End Using
                Return ""
            End If
            Directory.CreateDirectory(m_app.PrintDir)
            Dim strFile As String = Path.Combine(m_app.PrintDir, strReport & "_" & Now.ToString("yyyyMMdd_HHmmss_fff") & ".txt")
            File.WriteAllText(strFile, sb.ToString)
            Return strFile
        End Function

        Public Sub ReportImposta(ByVal frm As Form)
            Using w As New FRMHOSTINFO("Imposta stampante", "Stampante per i report di '" & frm.Text & "': " & New Drawing.Printing.PrinterSettings().PrinterName)
                w.ShowDialog()
            End Using
        End Sub
    End Class

    ''' <summary>Base class of the business entities: the shared data set and the event to the form.</summary>
    Public Class CLE__BASE
        Protected oApp As CLE__APP
        Protected strTabella As String = ""
        Public dsShared As New DataSet
        Public Event RemoteEvent As NTSEventHandler

        Public Overridable Function Init(ByRef App As CLE__APP, ByRef oScript As Object, ByRef oCleComm As Object, ByVal strTabella As String, ByVal bRemoting As Boolean, ByVal strRemoteServer As String, ByVal strRemotePort As String) As Boolean
            oApp = App
            Me.strTabella = strTabella
            Return True
        End Function
    End Class

    ''' <summary>Base form of the host's child programs.</summary>
    Public Class FRM__CHIL
        Inherits DevExpress.XtraEditors.XtraForm
        Implements IMessageFilter
        ''' <summary>A test's hook, run on every modal window of the host once it is shown.</summary>
        Public Shared OnModaleTest As Action(Of Form)

        Public oApp As CLE__APP
        Public oMenu As CLE__MENU
        Public oScript As Object
        Public DittaCorrente As String = ""
        Public GctlTipoDoc As String = ""
        Public bRemoting As Boolean
        Public strRemoteServer As String = ""
        Public strRemotePort As String = ""
        Public frmPopup As New DevExpress.Utils.ToolTipController
        Public frmAuto As New DevExpress.Utils.ToolTipController
        Public Property NTSLastControlFocussed As Control
        Public Event ActivatedFirst As EventHandler
        Private m_activated As Boolean
        Private m_enterComeTab As Boolean = True

        Public Sub New()
            KeyPreview = True
            StartPosition = FormStartPosition.CenterScreen
            Application.AddMessageFilter(Me)
            AddHandler Disposed, Sub() Application.RemoveMessageFilter(Me)
        End Sub

        Protected Overrides Sub OnActivated(ByVal e As EventArgs)
            MyBase.OnActivated(e)
            RaiseActivatedFirst()
        End Sub

        Protected Overrides Sub OnShown(ByVal e As EventArgs)
            MyBase.OnShown(e)
            RaiseActivatedFirst()
            If Modal Then ApplicaHookTest(Me)
        End Sub

        ''' <summary>Mono gives the focus back to no control once a dialog over the form has closed: the form's active control (or the form) takes it again.</summary>
        Protected Overrides Sub OnEnabledChanged(ByVal e As EventArgs)
            MyBase.OnEnabledChanged(e)
            If Enabled AndAlso IsHandleCreated Then BeginInvoke(New MethodInvoker(Sub()
                                                                                     If Enabled AndAlso Not ContainsFocus Then If ActiveControl IsNot Nothing Then ActiveControl.Focus() Else Focus()
                                                                                 End Sub))
        End Sub

        Private Sub RaiseActivatedFirst()
            If m_activated Then Return
            m_activated = True
            RaiseEvent ActivatedFirst(Me, EventArgs.Empty)
        End Sub

        ''' <summary>Runs the test's hook on a modal window; a window the hook leaves open is closed.</summary>
        Friend Shared Sub ApplicaHookTest(ByVal frm As Form)
            If Not CLE__APP.InTest Then Return
            frm.BeginInvoke(New MethodInvoker(Sub()
                                                  If OnModaleTest IsNot Nothing Then OnModaleTest(frm)
                                                  If frm.Visible Then frm.Close()
                                              End Sub))
        End Sub

        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            If e.KeyCode = Keys.F1 AndAlso e.Modifiers = Keys.None Then
                Dim h As New FRMHOSTINFO("Guida", "Guida in linea del programma '" & Text & "' (" & Name & ").")
                h.Show()
                e.Handled = True
                Return
            End If
            MyBase.OnKeyDown(e)
            If Not e.Handled AndAlso e.KeyCode = Keys.Enter AndAlso e.Modifiers = Keys.None AndAlso m_enterComeTab AndAlso Not TypeOf ActiveControl Is Button AndAlso Not TypeOf ActiveControl Is DataGridView Then
                SelectNextControl(ActiveControl, True, True, True, True)
                e.Handled = True
            End If
        End Sub

        ''' <summary>F1 reaches the form that has the keys whichever control has the focus. A key that Mono hands to no control
        ''' (so it does once a dialog has closed) gives the focus back to the form's active control and reaches the form as if pressed on it.</summary>
        Private Function PreFilterMessage(ByRef m As Message) As Boolean Implements IMessageFilter.PreFilterMessage
            If m.Msg <> &H100 AndAlso m.Msg <> &H104 Then Return False
            Dim c As Control = Control.FromChildHandle(m.HWnd)
            Dim e As New KeyEventArgs(CType(m.WParam.ToInt32, Keys) Or ModifierKeys)
            If (c IsNot Nothing AndAlso e.KeyData <> Keys.F1) OrElse DevExpress.XtraBars.BarManager.FormDelTasto(m.HWnd) IsNot Me Then Return False
            If c Is Nothing AndAlso ActiveControl IsNot Nothing Then ActiveControl.Focus()
            OnKeyDown(e)
            Return e.Handled
        End Function

        Public Sub NTSDisableEnterComeTab()
            m_enterComeTab = False
        End Sub

        Public Overridable Sub GestisciEventiEntity(ByVal sender As Object, ByRef e As NTSEventArgs)
            If e IsNot Nothing AndAlso e.Message <> "" AndAlso oApp IsNot Nothing Then oApp.MsgBoxInfo(e.Message)
        End Sub

        ''' <summary>Applies the user's role rules to the controls: this host has none.</summary>
        Public Sub GctlSetRoules()
        End Sub

        Public Sub GctlApplicaDefaultValue(ByVal bValue As Boolean)
        End Sub

        ''' <summary>Gives a control back the state the role rules allow: enabled, and shown too when bVisibile.</summary>
        Public Sub GctlSetVisEnab(ByVal oControl As Object, ByVal bVisibile As Boolean)
            If bVisibile Then oControl.Visible = True
            oControl.Enabled = True
        End Sub

        Public Function GctlControllaOutNotEqual() As Boolean
            Return True
        End Function

        Public Sub InitControlsBeginEndInit(ByVal frm As Control, ByVal bEnd As Boolean)
            If bEnd Then frm.ResumeLayout() Else frm.SuspendLayout()
        End Sub

        ''' <summary>Validates the control being edited and commits the cell being edited in any grid.</summary>
        Public Function ValidaLastControl() As Boolean
            For Each g As DataGridView In Discendenti(Me).OfType(Of DataGridView)()
                If g.IsCurrentCellInEditMode Then g.EndEdit()
            Next
            Dim c As Control = ActiveControl
            While TypeOf c Is ContainerControl AndAlso CType(c, ContainerControl).ActiveControl IsNot Nothing
                c = CType(c, ContainerControl).ActiveControl
            End While
            If TypeOf c Is DevExpress.XtraEditors.TextEdit Then Return CType(c, DevExpress.XtraEditors.TextEdit).Valida()
            Return True
        End Function

        ''' <summary>A key sent to the form, as if pressed on it.</summary>
        Friend Sub RiceviTasto(ByVal tasto As Keys)
            OnKeyDown(New KeyEventArgs(tasto))
        End Sub

        Private Shared Function Discendenti(ByVal c As Control) As IEnumerable(Of Control)
            Dim l As New List(Of Control)
            For Each ch As Control In c.Controls
                l.Add(ch)
                l.AddRange(Discendenti(ch))
            Next
            Return l
        End Function

        ''' <summary>The form's scripts: this host runs none.</summary>
        Public Sub NTSScriptExec(ByVal strEvent As String, ByVal frm As Object, Optional ByVal oParam As Object = Nothing)
        End Sub

        ''' <summary>Creates a form of the caller's assembly by name, to be shown modally.</summary>
        Public Function NTSNewFormModal(ByVal strFormName As String) As Form
            Dim t As Type = Me.GetType().Assembly.GetType("SytaVan." & strFormName, True, True)
            Return CType(Activator.CreateInstance(t), Form)
        End Function

        ''' <summary>The standard zoom of the focused text box, from the zoom it was given.</summary>
        Public Sub NTSCallStandardZoom()
            Dim ed As NTSTextBox = TryCast(ActiveControl, NTSTextBox)
            If ed Is Nothing OrElse ed.NTSZoom = "" Then Return
            NTSZOOM.strIn = ed.Text
            NTSZOOM.ZoomStrIn(ed.NTSZoom, DittaCorrente, New CLE__PATB)
            If NTSZOOM.strIn.Trim <> "" Then ed.Text = NTSZOOM.strIn.Trim
        End Sub
    End Class

    ''' <summary>Keys sent by a program to the window that has the focus (Mono does not deliver the framework's SendKeys under X11).</summary>
    Public NotInheritable Class SendKeys
        Public Shared Sub SendWait(ByVal strKeys As String)
            Dim frm As FRM__CHIL = Application.OpenForms.OfType(Of FRM__CHIL).LastOrDefault(Function(f) f.ContainsFocus OrElse f Is Form.ActiveForm)
            If frm Is Nothing Then frm = Application.OpenForms.OfType(Of FRM__CHIL).LastOrDefault
            Dim tasto As Keys
            If frm IsNot Nothing AndAlso strKeys.StartsWith("{") AndAlso [Enum].TryParse(strKeys.Trim("{"c, "}"c), True, tasto) Then
                frm.RiceviTasto(tasto)
            Else
                System.Windows.Forms.SendKeys.SendWait(strKeys)
            End If
        End Sub
    End Class

    ''' <summary>Lookup windows: ZoomStrIn lists a table and leaves the chosen key in strIn (as the caller set it on cancel).</summary>
    Public Class NTSZOOM
        Public Shared strIn As String = ""

        Public Shared Sub ZoomStrIn(ByVal strZoom As String, ByVal strDitta As String, ByRef oParam As CLE__PATB)
            Dim db As CLDB__APP.CLA__DBAS = CLDB__APP.CLA__DBAS.Corrente
            Dim dt As DataTable
            Select Case strZoom.ToUpper
                Case "ZOOMANAGRA"
                    dt = db.OpenRecordset("SELECT an_conto AS codice, an_descr1 AS descrizione, an_tipo AS tipo, an_pariva AS partita_iva FROM anagra WHERE codditt = @p0 ORDER BY an_conto", strDitta)
                Case "ZOOMCOMUNI"
                    dt = db.OpenRecordset("SELECT co_codcomu AS codice, co_denom AS descrizione, co_prov AS provincia FROM comuni ORDER BY co_denom")
                Case "ZOOMTABSTAT"
                    dt = db.OpenRecordset("SELECT tb_codstat AS codice, tb_desstat AS descrizione FROM tabstat ORDER BY tb_codstat")
                Case Else
                    strIn = ""
                    Return
            End Select
            Using w As New FRMZOOM(strZoom, dt)
                If w.ShowDialog() = DialogResult.OK Then strIn = w.Scelto
            End Using
        End Sub
    End Class

    ''' <summary>Groups the rows of a table: one row per distinct value of the grouping columns among the filtered rows.</summary>
    Public Class CLEGROUPBY
        Public Function NTSGroupBy(ByVal dttIn As DataTable, ByRef dttOut As DataTable, ByVal strGroupBy As String, ByVal strFilter As String, ByVal strSelect As String) As Boolean
            If dttIn Is Nothing Then Return False
            Dim dv As New DataView(dttIn, strFilter, strGroupBy, DataViewRowState.CurrentRows)
            dttOut = dv.ToTable(True, strSelect.Split(","c).Select(Function(s) s.Trim).ToArray)
            Return True
        End Function
    End Class

    Public Class CLE__ZIP
        ''' <summary>Writes the files of a folder into a new zip file.</summary>
        Public Sub Zip(ByVal strZipFile As String, ByVal strFolder As String)
            If File.Exists(strZipFile) Then File.Delete(strZipFile)
            System.IO.Compression.ZipFile.CreateFromDirectory(strFolder, strZipFile)
        End Sub
    End Class

    ''' <summary>The host's shared functions.</summary>
    Public Module CLN__STD
        Public ReadOnly Property SerieMaxLen As Integer
            Get
                Return 2
            End Get
        End Property

        Public Function NTSCStr(ByVal o As Object) As String
            If o Is Nothing OrElse IsDBNull(o) Then Return ""
            Return o.ToString
        End Function

        Public Function NTSCDec(ByVal o As Object) As Decimal
            If o Is Nothing OrElse IsDBNull(o) Then Return 0
            If TypeOf o Is Boolean Then Return If(CBool(o), -1, 0)
            If TypeOf o Is String Then
                Dim d As Decimal
                If Decimal.TryParse(CStr(o), Globalization.NumberStyles.Any, Globalization.CultureInfo.CurrentCulture, d) Then Return d
                If Decimal.TryParse(CStr(o), Globalization.NumberStyles.Any, Globalization.CultureInfo.InvariantCulture, d) Then Return d
                Return 0
            End If
            Try
                Return Convert.ToDecimal(o)
            Catch
                Return 0
            End Try
        End Function

        Public Function NTSCInt(ByVal o As Object) As Integer
            Return CInt(Math.Round(NTSCDec(o), MidpointRounding.AwayFromZero))
        End Function

        Public Function NTSCDate(ByVal o As Object) As Date
            If o Is Nothing OrElse IsDBNull(o) Then Return Nothing
            If TypeOf o Is Date Then Return CDate(o)
            Dim d As Date
            If Date.TryParse(o.ToString, d) Then Return d
            Return Nothing
        End Function

        ''' <summary>The value as a quoted SQL (or DataTable filter) string.</summary>
        Public Function CStrSQL(ByVal o As Object) As String
            Return "'" & NTSCStr(o).Replace("'", "''") & "'"
        End Function

        Public Sub AddDirSep(ByRef strPath As String)
            If Not strPath.EndsWith("\") AndAlso Not strPath.EndsWith("/") Then strPath &= "\"
        End Sub

        ''' <summary>Writes the error to the log file and shows it; returns its text.</summary>
        Public Function GestError(ByVal ex As Exception, ByVal frm As Object, Optional ByVal strExtra As String = "", Optional ByVal strInfoError As String = "", Optional ByVal strErrorLogFile As String = "", Optional ByVal bShow As Boolean = True) As String
            Dim strMsg As String = ex.Message & If(strExtra <> "", " " & strExtra, "")
            Try
                If strErrorLogFile <> "" Then File.AppendAllText(strErrorLogFile, Now.ToString("s") & " " & If(frm Is Nothing, "", frm.GetType.Name) & ": " & ex.ToString & vbCrLf)
            Catch
            End Try
            If bShow Then CLE__APP.Mostra("Errore: " & strMsg, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            Return strMsg
        End Function

        ''' <summary>Creates the entity of a module: class CLE + the dll name without its "BE" prefix, from that assembly.</summary>
        Public Function NTSIstanziaDll(ByVal strServerDir As String, ByVal strNetDir As String, ByVal strBnDll As String, ByVal strBeDll As String, ByRef oEntity As Object, ByRef strErrMessage As String, ByVal b7 As Boolean, ByVal s8 As String, ByVal s9 As String) As Boolean
            Try
                Dim asm As Assembly
                Try
                    asm = Assembly.Load(strBeDll)
                Catch exLoad As FileNotFoundException
                    asm = Assembly.LoadFrom(Path.Combine(strNetDir, strBeDll & ".dll"))
                End Try
                oEntity = asm.CreateInstance("SytaVan.CLE" & strBeDll.Substring(2), True)
                If oEntity Is Nothing Then Throw New TypeLoadException("SytaVan.CLE" & strBeDll.Substring(2))
                Return True
            Catch ex As Exception
                strErrMessage = ex.Message
                Return False
            End Try
        End Function
    End Module
End Namespace

Namespace SytaVan.CLDB__APP
    ''' <summary>The company database (SQLite). A new file gets the host's tables, the modules' tables and the demo data.</summary>
    Public Class CLA__DBAS
        Friend Shared Corrente As CLA__DBAS
        Private ReadOnly m_conn As Mono.Data.Sqlite.SqliteConnection
        Private m_trans As Mono.Data.Sqlite.SqliteTransaction
        Public Release As Object = "2501"

        Public Sub New(ByVal strFile As String)
            Dim nuovo As Boolean = Not File.Exists(strFile)
            Directory.CreateDirectory(Path.GetDirectoryName(strFile))
            m_conn = New Mono.Data.Sqlite.SqliteConnection("Data Source=" & strFile)
            m_conn.Open()
            Corrente = Me
            If nuovo Then
                ExecuteScript(Risorsa(GetType(CLA__DBAS).Assembly, "host.sql"))
                ExecuteScript(Risorsa(Assembly.Load("BEEFSPES"), "BEEFSPES.sql"))
                ExecuteScript(Risorsa(GetType(CLA__DBAS).Assembly, "demo.sql"))
            End If
        End Sub

        Private Shared Function Risorsa(ByVal asm As Assembly, ByVal strNome As String) As String
            Using r As New StreamReader(asm.GetManifestResourceStream(strNome))
                Return r.ReadToEnd
            End Using
        End Function

        Private Function Comando(ByVal strSql As String, ByVal valori As Object()) As Mono.Data.Sqlite.SqliteCommand
            Dim cmd As New Mono.Data.Sqlite.SqliteCommand(strSql, m_conn, m_trans)
            For i As Integer = 0 To valori.Length - 1
                Dim v As Object = If(valori(i), DBNull.Value)
                If TypeOf v Is Date AndAlso CDate(v).TimeOfDay = TimeSpan.Zero Then v = CDate(v).ToString("yyyy-MM-dd")
                cmd.Parameters.AddWithValue("@p" & i, v)
            Next
            Return cmd
        End Function

        ''' <summary>The rows of a query whose values are @p0, @p1, ... in order (a date is written 'yyyy-MM-dd'); integer columns come back as Integer.</summary>
        Public Function OpenRecordset(ByVal strSql As String, ByVal ParamArray valori As Object()) As DataTable
            Dim dt As New DataTable
            Using cmd = Comando(strSql, valori), rd = cmd.ExecuteReader()
                For i As Integer = 0 To rd.FieldCount - 1
                    Dim t As Type = rd.GetFieldType(i)
                    If t Is GetType(Long) Then t = GetType(Integer)
                    dt.Columns.Add(rd.GetName(i), t)
                Next
                Dim valoriRiga(rd.FieldCount - 1) As Object
                While rd.Read()
                    rd.GetValues(valoriRiga)
                    dt.Rows.Add(valoriRiga)
                End While
            End Using
            dt.AcceptChanges()
            Return dt
        End Function

        Public Function Execute(ByVal strSql As String, ByVal ParamArray valori As Object()) As Integer
            Using cmd = Comando(strSql, valori)
                Return cmd.ExecuteNonQuery()
            End Using
        End Function

        Public Function ExecuteScalar(ByVal strSql As String, ByVal ParamArray valori As Object()) As Object
            Using cmd = Comando(strSql, valori)
                Return cmd.ExecuteScalar()
            End Using
        End Function

        Public Sub ExecuteScript(ByVal strScript As String)
            Using cmd As New Mono.Data.Sqlite.SqliteCommand(strScript, m_conn, m_trans)
                cmd.ExecuteNonQuery()
            End Using
        End Sub

        Public Sub BeginTrans()
            m_trans = m_conn.BeginTransaction()
        End Sub

        Public Sub CommitTrans()
            m_trans.Commit()
            m_trans = Nothing
        End Sub

        Public Sub RollbackTrans()
            If m_trans Is Nothing Then Return
            m_trans.Rollback()
            m_trans = Nothing
        End Sub

        Public Sub Close()
            m_conn.Close()
        End Sub
    End Class
End Namespace
