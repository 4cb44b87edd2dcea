' Stand-in for the host's own controls (the NTS* family) that its forms are drawn with. Each
' records what NTSSetParam is given (caption, length, format, range, check values, combo list)
' and applies it to the underlying Windows Forms control.
Imports System.ComponentModel
Imports DevExpress.XtraGrid.Views.Base

Namespace SytaVan
    Public Class NTSLabel
        Inherits Label
        Public Property NTSDbField As String
        Public Property Tooltip As String
    End Class

    Public Class NTSButton
        Inherits Button
        Public Property ImageText As String
    End Class

    Public Class NTSPanel
        Inherits DevExpress.XtraEditors.PanelControl
        Public Property NTSActiveTrasparency As Boolean
    End Class

    Public Class NTSGroupBox
        Inherits DevExpress.XtraEditors.GroupControl
    End Class

    Public Class NTSCheckBox
        Inherits DevExpress.XtraEditors.CheckEdit
        Public Property NTSCheckValue As String = "S"
        Public Property NTSUnCheckValue As String = "N"
        Public Sub NTSSetParam(ByRef oMenu As CLE__MENU, ByVal strCaption As String, ByVal strCheckValue As String, ByVal strUnCheckValue As String)
            NTSCheckValue = strCheckValue
            NTSUnCheckValue = strUnCheckValue
        End Sub
    End Class

    Public Class NTSRadioButton
        Inherits DevExpress.XtraEditors.CheckEdit
        Public Property NTSCheckValue As String = "S"
        Protected Overrides ReadOnly Property IsRadio As Boolean
            Get
                Return True
            End Get
        End Property
        Public Sub NTSSetParam(ByRef oMenu As CLE__MENU, ByVal strCaption As String, ByVal strCheckValue As String)
            NTSCheckValue = strCheckValue
        End Sub
    End Class

    ''' <summary>Common part of the host's text boxes; ValidatedAndChanged follows Validated when the text changed.</summary>
    Public Class NTSTextBox
        Inherits DevExpress.XtraEditors.ButtonEdit
        Private m_validato As String = ""
        Public Property NTSDbField As String
        Public Property NTSForzaVisZoom As Boolean
        Public Property NTSOldValue As String
        Public Property NTSZoom As String = ""
        Public Event ValidatedAndChanged As EventHandler

        Public Sub NTSSetParamZoom(ByVal strZoom As String)
            NTSZoom = strZoom
        End Sub

        Protected Sub SetParam(ByVal nMaxLen As Integer)
            If nMaxLen > 0 Then MaxLength = nMaxLen
        End Sub

        Protected Overrides Sub OnValidated(ByVal e As EventArgs)
            MyBase.OnValidated(e)
            If Text <> m_validato Then
                m_validato = Text
                RaiseEvent ValidatedAndChanged(Me, e)
            End If
        End Sub
    End Class

    Public Class NTSTextBoxStr
        Inherits NTSTextBox
        Public Sub NTSSetParam(ByRef oMenu As CLE__MENU, ByVal strCaption As String, ByVal nMaxLen As Integer, ByVal bAllowEmpty As Boolean)
            SetParam(nMaxLen)
        End Sub
        Public Sub NTSSetParamTabe(ByRef oMenu As CLE__MENU, ByVal strCaption As String, ByVal nTabe As Integer, ByVal bAllowEmpty As Boolean)
            SetParam(nTabe)
        End Sub
    End Class

    ''' <summary>A number box: on validation the text is brought within the range and the format.</summary>
    Public Class NTSTextBoxNum
        Inherits NTSTextBox
        Private m_min As Decimal
        Private m_max As Decimal
        Public Property NTSFormat As String = "0"
        Public Sub New()
            TextAlign = HorizontalAlignment.Right
        End Sub
        Public Sub NTSSetParam(ByRef oMenu As CLE__MENU, ByVal strCaption As String, ByVal strFormat As String, ByVal nMaxLen As Integer, ByVal dMin As Decimal, ByVal dMax As Decimal)
            NTSFormat = strFormat
            m_min = dMin
            m_max = dMax
            SetParam(nMaxLen)
        End Sub
        Protected Overrides Sub OnValidating(ByVal e As CancelEventArgs)
            Dim d As Decimal = CLN__STD.NTSCDec(Text)
            If m_max > m_min Then d = Math.Min(m_max, Math.Max(m_min, d))
            Text = d.ToString(NTSFormat)
            MyBase.OnValidating(e)
        End Sub
    End Class

    Public Class NTSTextBoxData
        Inherits NTSTextBox
        Public Sub NTSSetParam(ByRef oMenu As CLE__MENU, ByVal strCaption As String, ByVal bAllowEmpty As Boolean)
            SetParam(10)
        End Sub
        Protected Overrides Sub OnValidating(ByVal e As CancelEventArgs)
            If Text.Trim <> "" AndAlso Not IsDate(Text) Then Text = If(IsDate(OldEditValue), CStr(OldEditValue), "")
            If Text.Trim <> "" Then Text = CDate(Text).ToShortDateString
            MyBase.OnValidating(e)
        End Sub
    End Class

    Public Class NTSComboBox
        Inherits DevExpress.XtraEditors.ComboBoxEdit
        Public Property NTSDbField As String
        Public Sub NTSSetParam(ByVal strCaption As String)
        End Sub

        ''' <summary>No change of selection is reported while the list is bound and its value column not yet named.</summary>
        Protected Overrides Sub OnSelectedIndexChanged(ByVal e As EventArgs)
            If DataSource IsNot Nothing AndAlso ValueMember = "" Then Return
            MyBase.OnSelectedIndexChanged(e)
        End Sub

        ''' <summary>The value of the chosen row; a value is found among the rows by its text, so "0" chooses the row whose code is 0.</summary>
        Public Shadows Property SelectedValue As Object
            Get
                Return MyBase.SelectedValue
            End Get
            Set(ByVal value As Object)
                For i As Integer = 0 To Items.Count - 1
                    If CLN__STD.NTSCStr(FilterItemOnProperty(Items(i), ValueMember)) = CLN__STD.NTSCStr(value) Then
                        SelectedIndex = i
                        Return
                    End If
                Next
                MyBase.SelectedValue = value
            End Set
        End Property
    End Class

    Public Class NTSTabControl
        Inherits DevExpress.XtraTab.XtraTabControl
    End Class

    Public Class NTSTabPage
        Inherits DevExpress.XtraTab.XtraTabPage
        Public Property Enable As Boolean
            Get
                Return Enabled
            End Get
            Set(ByVal value As Boolean)
                Enabled = value
            End Set
        End Property
    End Class

    Public Class NTSBarManager
        Inherits DevExpress.XtraBars.BarManager
    End Class

    Public Class NTSBar
        Inherits DevExpress.XtraBars.Bar
        ''' <summary>Gives each button of the bar its caption and shortcut as tool tip.</summary>
        Public Sub NTSSetToolTip()
            For Each l As DevExpress.XtraBars.LinkPersistInfo In LinksPersistInfo
                Dim tip As String = l.Item.Caption
                If l.Item.ItemShortcut IsNot Nothing Then tip &= " (" & l.Item.ItemShortcut.Key.ToString.Replace(", ", "+") & ")"
                l.Item.Links.ForEach(Sub(t) t.ToolTipText = tip)
            Next
        End Sub
    End Class

    Public Class NTSBarButtonItem
        Inherits DevExpress.XtraBars.BarButtonItem
    End Class

    Public Class NTSBarMenuItem
        Inherits DevExpress.XtraBars.BarButtonItem
        Public Property NTSIsCheckBox As Boolean
    End Class

    Public Class NTSBarSubItem
        Inherits DevExpress.XtraBars.BarSubItem
    End Class

    Public Class NTSGrid
        Inherits DevExpress.XtraGrid.GridControl
    End Class

    ''' <summary>The host's view: row commands (new, save, restore) over the BindingSource the grid shows.</summary>
    Public Class NTSGridView
        Inherits DevExpress.XtraGrid.Views.Grid.GridView
        Private m_enabled As Boolean = True
        Private m_update As Boolean = True
        Private m_insert As Boolean = True
        Private m_menu As CLE__MENU
        Public Property MinRowHeight As Integer
        Public Property NTSAllowDelete As Boolean = True
        Public Property NTSMenuContext As Object
        Public Property bGestCtrlAltClick As Boolean = True
        Public Event NTSFocusedRowChanged As FocusedRowChangedEventHandler
        Public Event NTSBeforeRowUpdate As RowAllowEventHandler

        Public Property Enabled As Boolean
            Get
                Return m_enabled
            End Get
            Set(ByVal value As Boolean)
                m_enabled = value
                SyncColumns()
            End Set
        End Property
        Public Property NTSAllowUpdate As Boolean
            Get
                Return m_update
            End Get
            Set(ByVal value As Boolean)
                m_update = value
                SyncColumns()
            End Set
        End Property
        Public Property NTSAllowInsert As Boolean
            Get
                Return m_insert
            End Get
            Set(ByVal value As Boolean)
                m_insert = value
                SyncColumns()
            End Set
        End Property
        Protected Overrides ReadOnly Property AllowUpdate As Boolean
            Get
                Return m_enabled AndAlso m_update
            End Get
        End Property
        Protected Overrides ReadOnly Property AllowInsert As Boolean
            Get
                Return m_insert AndAlso MyBase.AllowInsert
            End Get
        End Property

        Public ReadOnly Property Focused As Boolean
            Get
                Return GridControl IsNot Nothing AndAlso GridControl.ContainsFocus
            End Get
        End Property

        Public Sub NTSSetParam(ByRef oMenu As CLE__MENU, ByVal strCaption As String)
            m_menu = oMenu
        End Sub

        ''' <summary>The DataRow of the focused row; Nothing for a row not yet added to its table.</summary>
        Public Function NTSGetCurrentDataRow() As DataRow
            Dim v As DataRowView = RowView(FocusedRowHandle)
            If v Is Nothing OrElse v.Row.RowState = DataRowState.Detached Then Return Nothing
            Return v.Row
        End Function

        Public Sub NTSMoveFirstRowColunn()
            Dim c As Integer = FirstVisibleColumn()
            If RowCount > 0 AndAlso c >= 0 Then GridControl.CurrentCell = GridControl.Rows(0).Cells(c)
        End Sub

        ''' <summary>Appends an empty row to the bound list and focuses it.</summary>
        Public Sub NTSNuovo(ByVal strParam As String)
            If Not m_insert OrElse Not GridControl.AggiungiRiga(FirstVisibleColumn()) Then Return
            CheckFocusedRow()
            GridControl.Focus()
        End Sub

        Private Function RigaCambiata() As Boolean
            Dim v As DataRowView = RowView(FocusedRowHandle)
            Return GridControl.IsCurrentRowDirty OrElse (v IsNot Nothing AndAlso (v.IsNew OrElse v.Row.RowState <> DataRowState.Unchanged OrElse v.Row.HasVersion(DataRowVersion.Proposed)))
        End Function

        ''' <summary>Drops the pending edit of the focused row; with bAsk the user confirms first.</summary>
        Public Function NTSRipristinaRigaCorrenteBefore(ByVal dcBinding As BindingSource, ByVal bAsk As Boolean) As Boolean
            If bAsk AndAlso m_menu IsNot Nothing AndAlso RigaCambiata() Then
                If m_menu.App.MsgBoxInfoYesNo_DefYes("Ripristinare i valori della riga corrente?") <> DialogResult.Yes Then Return False
            End If
            GridControl.CancelEdit()
            dcBinding.CancelEdit()
            Return True
        End Function

        Public Sub NTSRipristinaRigaCorrenteAfter()
            GridControl.Refresh()
            CheckFocusedRow()
        End Sub

        ''' <summary>Commits the focused row's pending edit: Yes when it was changed (and, with bAsk, confirmed).</summary>
        Public Function NTSSalvaRigaCorrente(ByVal dcBinding As BindingSource, ByVal bRecordIsChanged As Boolean, ByVal bAsk As Boolean) As DialogResult
            If Not bRecordIsChanged OrElse GridControl.ScartaRigaVuota() Then Return DialogResult.None
            If bAsk AndAlso m_menu IsNot Nothing Then
                Dim r As DialogResult = m_menu.App.MsgBoxInfoYesNoCancel_DefYes("Salvare le modifiche della riga corrente?")
                If r <> DialogResult.Yes Then Return r
            End If
            GridControl.EndEdit()
            dcBinding.EndEdit()
            '---- Mono's grid shows a new row once more when its item is committed: the rows are built again from the list
            If GridControl.RowCount > dcBinding.Count + If(GridControl.AllowUserToAddRows, 1, 0) Then dcBinding.ResetBindings(False)
            Return DialogResult.Yes
        End Function

        Protected Overrides Sub OnFocusedRowChanged(ByVal e As FocusedRowChangedEventArgs)
            RaiseEvent NTSFocusedRowChanged(Me, e)
        End Sub

        Protected Overrides Sub OnBeforeRowUpdate(ByVal e As RowAllowEventArgs)
            RaiseEvent NTSBeforeRowUpdate(Me, e)
        End Sub
    End Class

    Public Class NTSGridColumn
        Inherits DevExpress.XtraGrid.Columns.GridColumn
        Public Property NTSRepositoryComboBox As Object
        Public Property NTSRepositoryItemCheck As Object
        Public Property NTSRepositoryItemMemo As Object
        Public Property NTSRepositoryItemText As Object

        Private Sub SetParam(ByVal strKind As String, ByVal strCaption As String)
            ParamKind = strKind
            If strCaption <> "" Then Caption = strCaption
            Changed(True)
        End Sub

        Public Sub NTSSetParamSTR(ByRef oMenu As CLE__MENU, ByVal strCaption As String, ByVal nMaxLen As Integer, ByVal bAllowEmpty As Boolean)
            MaxLength = nMaxLen
            SetParam("STR", strCaption)
        End Sub

        Public Sub NTSSetParamNUM(ByRef oMenu As CLE__MENU, ByVal strCaption As String, ByVal strFormat As String, ByVal nMaxLen As Integer, Optional ByVal dMin As Decimal = 0, Optional ByVal dMax As Decimal = 0)
            FormatString = strFormat
            MaxLength = nMaxLen
            SetParam("NUM", strCaption)
        End Sub

        Public Sub NTSSetParamNUMTabe(ByRef oMenu As CLE__MENU, ByVal strCaption As String, ByVal nTabe As Integer)
            FormatString = "0"
            SetParam("NUM", strCaption)
        End Sub

        Public Sub NTSSetParamDATA(ByRef oMenu As CLE__MENU, ByVal strCaption As String, ByVal bAllowEmpty As Boolean)
            FormatString = "d"
            SetParam("DATA", strCaption)
        End Sub

        Public Sub NTSSetParamCHK(ByRef oMenu As CLE__MENU, ByVal strCaption As String, ByVal strCheckValue As String, ByVal strUnCheckValue As String)
            CheckValue = strCheckValue
            UnCheckValue = strUnCheckValue
            SetParam("CHK", strCaption)
        End Sub

        Public Sub NTSSetParamCMB(ByRef oMenu As CLE__MENU, ByVal strCaption As String, ByVal dttValues As DataTable, ByVal strDisplayMember As String, ByVal strValueMember As String)
            ComboSource = dttValues
            ComboDisplay = strDisplayMember
            ComboValue = strValueMember
            SetParam("CMB", strCaption)
        End Sub
    End Class
End Namespace
