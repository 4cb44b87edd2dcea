' Stand-in for the DevExpress grid: GridControl is a DataGridView that shows the rows of its
' DataSource through the columns of its GridView; the view keeps the focused row and column,
' raises CustomDrawCell while painting and tells its subclass when the focused row changes or
' an edited row is left.
Imports System.ComponentModel
Imports System.Collections.ObjectModel

Namespace DevExpress.XtraGrid
    Public Enum ColumnFilterMode
        Value = 0
        DisplayText = 1
    End Enum

    ''' <summary>
    ''' Only a name is kept and the grid never shows a navigator bar, whereas DevExpress's grid can
    ''' show its embedded navigator under the rows.
    ''' </summary>
    Public Class ControlNavigator
        Public Property Name As String
    End Class

    Public Class ViewRepositoryCollection
        Inherits Collection(Of DevExpress.XtraGrid.Views.Base.BaseView)
        Public Sub AddRange(ByVal views As DevExpress.XtraGrid.Views.Base.BaseView())
            For Each v In views
                Add(v)
            Next
        End Sub
    End Class

    Public Class GridControl
        Inherits DataGridView
        Private m_view As DevExpress.XtraGrid.Views.Base.BaseView
        Private m_aggiungendo As Boolean
        Private m_vuota As DataRowView
        Private m_valori As Object()
        Public ReadOnly Property EmbeddedNavigator As New ControlNavigator
        Public ReadOnly Property ViewCollection As New ViewRepositoryCollection

        Public Sub New()
            AutoGenerateColumns = False
            AllowUserToDeleteRows = False
            AllowUserToResizeRows = False
            RowHeadersWidth = 24
            SelectionMode = DataGridViewSelectionMode.CellSelect
            MultiSelect = False
            EditMode = DataGridViewEditMode.EditOnKeystrokeOrF2
        End Sub

        Public Property MainView As DevExpress.XtraGrid.Views.Base.BaseView
            Get
                Return m_view
            End Get
            Set(ByVal value As DevExpress.XtraGrid.Views.Base.BaseView)
                m_view = value
                If value IsNot Nothing Then value.GridControl = Me
            End Set
        End Property

        Private ReadOnly Property View As DevExpress.XtraGrid.Views.Grid.GridView
            Get
                Return TryCast(m_view, DevExpress.XtraGrid.Views.Grid.GridView)
            End Get
        End Property

        ''' <summary>The grid counts as focused while its cell editor has the focus.</summary>
        Public Overrides ReadOnly Property Focused As Boolean
            Get
                Return MyBase.Focused OrElse (EditingControl IsNot Nothing AndAlso EditingControl.Focused)
            End Get
        End Property

        Protected Overrides Sub OnDataSourceChanged(ByVal e As EventArgs)
            If View IsNot Nothing Then View.SyncColumns()
            MyBase.OnDataSourceChanged(e)
            If View IsNot Nothing Then View.CheckFocusedRow()
        End Sub

        Protected Overrides Sub OnCurrentCellChanged(ByVal e As EventArgs)
            MyBase.OnCurrentCellChanged(e)
            If View IsNot Nothing Then View.CheckFocusedRow()
        End Sub

        ''' <summary>The row for appending holds no item of the list until a value is entered in it.</summary>
        Protected Overrides Sub OnUserAddedRow(ByVal e As DataGridViewRowEventArgs)
        End Sub

        ''' <summary>Editing a cell of the row for appending first makes it a new item of the list, dropped again if no value is entered in it.</summary>
        Public Overrides Function BeginEdit(ByVal selectAll As Boolean) As Boolean
            If CurrentCell IsNot Nothing AndAlso CurrentCell.RowIndex = NewRowIndex AndAlso Not CurrentCell.ReadOnly AndAlso Rows(NewRowIndex).DataBoundItem Is Nothing Then
                If Not AggiungiRiga(CurrentCell.ColumnIndex) Then Return False
                m_vuota = TryCast(CurrentRow.DataBoundItem, DataRowView)
                If m_vuota IsNot Nothing Then m_valori = m_vuota.Row.ItemArray
            End If
            Return MyBase.BeginEdit(selectAll)
        End Function

        ''' <summary>Drops the item that an edit begun on the row for appending added, when it still holds the values it was added with: True when dropped.</summary>
        Friend Function ScartaRigaVuota() As Boolean
            Dim v As DataRowView = m_vuota
            m_vuota = Nothing
            Dim bs As BindingSource = TryCast(DataSource, BindingSource)
            If v Is Nothing OrElse Not v.IsNew OrElse bs Is Nothing OrElse bs.IndexOf(v) < 0 Then Return False
            EndEdit()
            If Not v.Row.ItemArray.SequenceEqual(m_valori) Then Return False
            v.CancelEdit()
            Return True
        End Function

        ''' <summary>Appends an empty item to the bound list and focuses its cell in column nCol, once the focused row may be left.</summary>
        Friend Function AggiungiRiga(ByVal nCol As Integer) As Boolean
            Dim bs As BindingSource = TryCast(DataSource, BindingSource)
            If bs Is Nothing OrElse (CurrentCell IsNot Nothing AndAlso View IsNot Nothing AndAlso Not View.CanLeaveRow(CurrentCell.RowIndex)) Then Return False
            EndEdit()
            m_aggiungendo = True
            Try
                '---- Mono's grid fails when an item is added to an empty list under its row for appending: the row is taken away meanwhile
                Dim bAppend As Boolean = AllowUserToAddRows
                AllowUserToAddRows = False
                Dim n As Integer = bs.IndexOf(bs.AddNew())
                AllowUserToAddRows = bAppend
                If nCol >= 0 AndAlso n >= 0 AndAlso n < Rows.Count Then CurrentCell = Rows(n).Cells(nCol)
            Finally
                m_aggiungendo = False
            End Try
            Return True
        End Function

        Protected Overrides Sub OnCellPainting(ByVal e As DataGridViewCellPaintingEventArgs)
            MyBase.OnCellPainting(e)
            If e.Handled OrElse e.RowIndex < 0 OrElse e.ColumnIndex < 0 OrElse View Is Nothing Then Return
            Dim col As DevExpress.XtraGrid.Columns.GridColumn = TryCast(Columns(e.ColumnIndex).Tag, DevExpress.XtraGrid.Columns.GridColumn)
            If col Is Nothing Then Return
            Dim args As New DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs(e.Graphics, e.CellBounds, col, e.RowIndex, If(e.FormattedValue Is Nothing, "", e.FormattedValue.ToString))
            args.Appearance.Font = e.CellStyle.Font
            args.Appearance.ForeColor = e.CellStyle.ForeColor
            If col.AppearanceCell.TextOptions.HAlignment <> DevExpress.Utils.HorzAlignment.Default Then args.Appearance.TextOptions.HAlignment = col.AppearanceCell.TextOptions.HAlignment
            e.PaintBackground(e.CellBounds, False)
            ' A handler that changes args.Appearance without setting Handled has no effect here,
            ' because the default painting that follows uses the cell style and not args. In
            ' DevExpress, such changes do colour the cell.
            View.RaiseCustomDrawCell(args)
            If args.Handled Then
                e.Paint(e.CellBounds, DataGridViewPaintParts.Border)
                e.Handled = True
            End If
        End Sub

        ''' <summary>Check columns show their check/uncheck values as a tick; list columns show the description of their code.</summary>
        Protected Overrides Sub OnCellFormatting(ByVal e As DataGridViewCellFormattingEventArgs)
            Dim col As DevExpress.XtraGrid.Columns.GridColumn = If(e.ColumnIndex >= 0, TryCast(Columns(e.ColumnIndex).Tag, DevExpress.XtraGrid.Columns.GridColumn), Nothing)
            If col IsNot Nothing AndAlso col.ParamKind = "CHK" Then
                e.Value = If(SytaVan.CLN__STD.NTSCStr(e.Value) = SytaVan.CLN__STD.NTSCStr(col.CheckValue), "[X]", "[  ]")
                e.CellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                e.FormattingApplied = True
            ElseIf col IsNot Nothing AndAlso col.ParamKind = "CMB" AndAlso col.ComboSource IsNot Nothing Then
                For Each r As DataRow In col.ComboSource.Rows
                    If SytaVan.CLN__STD.NTSCStr(r(col.ComboValue)) = SytaVan.CLN__STD.NTSCStr(e.Value) Then
                        e.Value = SytaVan.CLN__STD.NTSCStr(r(col.ComboDisplay))
                        e.FormattingApplied = True
                    End If
                Next
            End If
            MyBase.OnCellFormatting(e)
        End Sub

        ''' <summary>A click on an editable check cell switches it between the check and uncheck values.</summary>
        Protected Overrides Sub OnCellClick(ByVal e As DataGridViewCellEventArgs)
            MyBase.OnCellClick(e)
            If e.RowIndex < 0 OrElse e.ColumnIndex < 0 OrElse View Is Nothing Then Return
            Dim col As DevExpress.XtraGrid.Columns.GridColumn = TryCast(Columns(e.ColumnIndex).Tag, DevExpress.XtraGrid.Columns.GridColumn)
            If col Is Nothing OrElse col.ParamKind <> "CHK" OrElse Not View.ColonnaModificabile(col) Then Return
            Dim v As DataRowView = TryCast(Rows(e.RowIndex).DataBoundItem, DataRowView)
            If v Is Nothing Then Return
            v(col.FieldName) = If(SytaVan.CLN__STD.NTSCStr(v(col.FieldName)) = SytaVan.CLN__STD.NTSCStr(col.CheckValue), col.UnCheckValue, col.CheckValue)
            InvalidateCell(e.ColumnIndex, e.RowIndex)
        End Sub

        ''' <summary>Mono's CurrencyManager keeps its position when its list is reset to a shorter one, and then fails on the next move; the grid brings it back in range first.
        ''' Focusing the row for appending moves the list to its last item, and Mono's grid would then focus that item: the list is put there first.</summary>
        Protected Overrides Function SetCurrentCellAddressCore(ByVal columnIndex As Integer, ByVal rowIndex As Integer, ByVal setAnchorCellAddress As Boolean, ByVal validateCurrentCell As Boolean, ByVal throughMouseClick As Boolean) As Boolean
            '---- An edited row is posted, through the view, before another row gets the focus: Mono raises no RowValidating
            Dim nRiga As Integer = If(CurrentCell Is Nothing, -1, CurrentCell.RowIndex)
            If Not m_aggiungendo AndAlso View IsNot Nothing AndAlso rowIndex >= 0 AndAlso nRiga >= 0 AndAlso nRiga <> rowIndex AndAlso nRiga < Rows.Count Then
                If Not View.CanLeaveRow(nRiga) OrElse rowIndex >= Rows.Count OrElse columnIndex >= Columns.Count Then Return False
            End If
            Dim bs As BindingSource = TryCast(DataSource, BindingSource)
            If bs IsNot Nothing AndAlso (bs.CurrencyManager.Position >= bs.CurrencyManager.Count OrElse (rowIndex = NewRowIndex AndAlso rowIndex = bs.Count)) Then
                GetType(CurrencyManager).GetField("listposition", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(bs.CurrencyManager, bs.CurrencyManager.Count - 1)
            End If
            Return MyBase.SetCurrentCellAddressCore(columnIndex, rowIndex, setAnchorCellAddress, validateCurrentCell, throughMouseClick)
        End Function

        ''' <summary>Scrolls the columns to an offset as the scroll bar does: Mono's HorizontalScrollingOffset only records the value.</summary>
        Friend Sub Scorri(ByVal nOffset As Integer)
            HorizontalScrollBar.Value = Math.Max(HorizontalScrollBar.Minimum, Math.Min(nOffset, HorizontalScrollBar.Maximum))
            GetType(DataGridView).GetMethod("OnHScrollBarScroll", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Me, New Object() {HorizontalScrollBar, New ScrollEventArgs(ScrollEventType.ThumbPosition, HorizontalScrollBar.Value)})
        End Sub

        Protected Overrides Sub OnDataError(ByVal displayErrorDialogIfNoHandler As Boolean, ByVal e As DataGridViewDataErrorEventArgs)
            e.ThrowException = False
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Columns
    ''' <summary>A cell of a list column: it shows the description of its code and stores the code of the description chosen (Mono's cell would store the text).</summary>
    Friend Class CellaLista
        Inherits DataGridViewComboBoxCell
        Public Overrides Function ParseFormattedValue(ByVal formattedValue As Object, ByVal cellStyle As DataGridViewCellStyle, ByVal formattedValueTypeConverter As TypeConverter, ByVal valueTypeConverter As TypeConverter) As Object
            Dim col As GridColumn = TryCast(OwningColumn.Tag, GridColumn)
            For Each r As DataRow In col.ComboSource.Rows
                If SytaVan.CLN__STD.NTSCStr(r(col.ComboDisplay)) = SytaVan.CLN__STD.NTSCStr(formattedValue) Then Return r(col.ComboValue)
            Next
            Return MyBase.ParseFormattedValue(formattedValue, cellStyle, formattedValueTypeConverter, valueTypeConverter)
        End Function

        ''' <summary>The editor shows the cell's own description (Mono's shows the first of the list).</summary>
        Public Overrides Sub InitializeEditingControl(ByVal rowIndex As Integer, ByVal initialFormattedValue As Object, ByVal dataGridViewCellStyle As DataGridViewCellStyle)
            MyBase.InitializeEditingControl(rowIndex, initialFormattedValue, dataGridViewCellStyle)
            Dim cb As ComboBox = CType(DataGridView.EditingControl, ComboBox)
            Dim n As Integer = cb.FindStringExact(SytaVan.CLN__STD.NTSCStr(initialFormattedValue))
            cb.SelectedIndex = n
            '---- a list left on another item goes back to its first one when asked for none: asked a second time, it stays on none
            If n < 0 Then cb.SelectedIndex = n
        End Sub
    End Class

    Public Class OptionsColumn
        Public Property AllowEdit As Boolean = True
        Public Property AllowSort As DevExpress.Utils.DefaultBoolean
        Public Property [ReadOnly] As Boolean
    End Class

    Public Class OptionsColumnFilter
        Public Property AllowFilter As Boolean = True
    End Class

    ''' <summary>A column of a view; the Friend fields hold the editor set up by the host's NTSSetParam calls.</summary>
    Public Class GridColumn
        Inherits Component
        Friend View As DevExpress.XtraGrid.Views.Base.ColumnView
        Friend ParamKind As String = "STR"
        Friend CheckValue As Object = "S"
        Friend UnCheckValue As Object = "N"
        Friend ComboSource As DataTable
        Friend ComboDisplay As String = ""
        Friend ComboValue As String = ""
        Friend FormatString As String = ""
        Friend MaxLength As Integer
        Private m_caption As String = ""
        Private m_visible As Boolean
        Private m_enabled As Boolean = True
        Public Property Name As String
        Public Property FieldName As String = ""
        Public Property FilterMode As DevExpress.XtraGrid.ColumnFilterMode
        Public Property VisibleIndex As Integer = -1
        Public Property Width As Integer = 75
        Public ReadOnly Property AppearanceCell As New DevExpress.Utils.AppearanceObject
        Public ReadOnly Property OptionsColumn As New OptionsColumn
        Public ReadOnly Property OptionsFilter As New OptionsColumnFilter

        Public Property Caption As String
            Get
                Return m_caption
            End Get
            Set(ByVal value As String)
                m_caption = value
                Changed(False)
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return m_visible
            End Get
            Set(ByVal value As Boolean)
                If m_visible = value Then Return
                m_visible = value
                Changed(True)
            End Set
        End Property

        ''' <summary>Whether the cells of the column can be edited.</summary>
        Public Property Enabled As Boolean
            Get
                Return m_enabled
            End Get
            Set(ByVal value As Boolean)
                m_enabled = value
                Changed(False)
            End Set
        End Property

        Friend ReadOnly Property Editable As Boolean
            Get
                Return m_enabled AndAlso OptionsColumn.AllowEdit AndAlso Not OptionsColumn.ReadOnly
            End Get
        End Property

        Friend Sub Changed(ByVal bLayout As Boolean)
            If View IsNot Nothing Then View.ColumnChanged(Me, bLayout)
        End Sub
    End Class

    Public Class GridColumnCollection
        Inherits Collection(Of GridColumn)
        Private ReadOnly m_view As DevExpress.XtraGrid.Views.Base.ColumnView
        Friend Sub New(ByVal view As DevExpress.XtraGrid.Views.Base.ColumnView)
            m_view = view
        End Sub
        Public Sub AddRange(ByVal columns As GridColumn())
            For Each c As GridColumn In columns
                Add(c)
            Next
        End Sub
        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As GridColumn)
            item.View = m_view
            MyBase.InsertItem(index, item)
        End Sub
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Views.Base
    Public Enum ShowFilterPanelMode
        [Default] = 0
        ShowAlways = 1
        Never = 2
    End Enum

    Public Class ColumnViewOptionsFilter
        Public Property AllowFilterEditor As Boolean
    End Class

    Public Class ColumnViewOptionsSelection
        Public Property EnableAppearanceFocusedRow As Boolean
    End Class

    Public Class RowCellCustomDrawEventArgs
        Inherits EventArgs
        Public Sub New(ByVal g As Graphics, ByVal bounds As Rectangle, ByVal column As DevExpress.XtraGrid.Columns.GridColumn, ByVal rowHandle As Integer, ByVal displayText As String)
            Graphics = g
            Cache = New DevExpress.Utils.Drawing.GraphicsCache(g)
            Me.Bounds = bounds
            Me.Column = column
            Me.RowHandle = rowHandle
            Me.DisplayText = displayText
        End Sub
        Public ReadOnly Property Appearance As New DevExpress.Utils.AppearanceObject
        Public ReadOnly Property Bounds As Rectangle
        Public ReadOnly Property Cache As DevExpress.Utils.Drawing.GraphicsCache
        Public ReadOnly Property Column As DevExpress.XtraGrid.Columns.GridColumn
        Public ReadOnly Property DisplayText As String
        Public ReadOnly Property Graphics As Graphics
        Public ReadOnly Property RowHandle As Integer
        Public Property Handled As Boolean
    End Class

    Public Class RowAllowEventArgs
        Inherits EventArgs
        Public Sub New(ByVal rowHandle As Integer)
            Me.RowHandle = rowHandle
        End Sub
        Public ReadOnly Property RowHandle As Integer
        Public Property Allow As Boolean = True
    End Class

    Public Class FocusedRowChangedEventArgs
        Inherits EventArgs
        Public Sub New(ByVal prev As Integer, ByVal focused As Integer)
            PrevFocusedRowHandle = prev
            FocusedRowHandle = focused
        End Sub
        Public ReadOnly Property PrevFocusedRowHandle As Integer
        Public ReadOnly Property FocusedRowHandle As Integer
    End Class

    Public Delegate Sub RowCellCustomDrawEventHandler(ByVal sender As Object, ByVal e As RowCellCustomDrawEventArgs)
    Public Delegate Sub RowAllowEventHandler(ByVal sender As Object, ByVal e As RowAllowEventArgs)
    Public Delegate Sub FocusedRowChangedEventHandler(ByVal sender As Object, ByVal e As FocusedRowChangedEventArgs)

    Public Class BaseView
        Inherits Component
        Implements ISupportInitialize
        Private m_grid As DevExpress.XtraGrid.GridControl
        Protected InitCount As Integer
        Public Property Name As String

        Public Property GridControl As DevExpress.XtraGrid.GridControl
            Get
                Return m_grid
            End Get
            Set(ByVal value As DevExpress.XtraGrid.GridControl)
                m_grid = value
            End Set
        End Property

        ''' <summary>The data rows shown, without the row for appending.</summary>
        Public ReadOnly Property RowCount As Integer
            Get
                If m_grid Is Nothing Then Return 0
                Return m_grid.Rows.Count - If(m_grid.AllowUserToAddRows AndAlso m_grid.Rows.Count > 0, 1, 0)
            End Get
        End Property

        Public Function Focus() As Boolean
            If m_grid Is Nothing Then Return False
            Return m_grid.Focus()
        End Function

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            InitCount += 1
        End Sub
        Public Overridable Sub EndInit() Implements ISupportInitialize.EndInit
            InitCount -= 1
        End Sub
    End Class

    Public Class ColumnView
        Inherits BaseView
        ''' <summary>
        ''' ActiveFilterEnabled and the filter options are only stored, so no row is ever filtered
        ''' and no filter panel or filter editor appears. DevExpress's view filters its rows and
        ''' offers both.
        ''' </summary>
        Public Property ActiveFilterEnabled As Boolean
        Public ReadOnly Property OptionsFilter As New ColumnViewOptionsFilter
        Public ReadOnly Property OptionsSelection As New ColumnViewOptionsSelection
        Private ReadOnly m_columns As DevExpress.XtraGrid.Columns.GridColumnCollection

        Public Sub New()
            m_columns = New DevExpress.XtraGrid.Columns.GridColumnCollection(Me)
        End Sub

        Public ReadOnly Property Columns As DevExpress.XtraGrid.Columns.GridColumnCollection
            Get
                Return m_columns
            End Get
        End Property

        Friend Overridable Sub ColumnChanged(ByVal col As DevExpress.XtraGrid.Columns.GridColumn, ByVal bLayout As Boolean)
        End Sub

        ''' <summary>The DataRowView of a grid row, Nothing for the row for appending.</summary>
        Protected Function RowView(ByVal rowHandle As Integer) As DataRowView
            If GridControl Is Nothing OrElse rowHandle < 0 OrElse rowHandle >= GridControl.Rows.Count Then Return Nothing
            Return TryCast(GridControl.Rows(rowHandle).DataBoundItem, DataRowView)
        End Function

        ''' <summary>
        ''' Here the handle is protected and read-only, and the row for appending has its ordinary
        ''' grid index. In DevExpress, FocusedRowHandle can also be set from outside the view, and
        ''' that row has a negative handle.
        ''' </summary>
        Protected ReadOnly Property FocusedRowHandle As Integer
            Get
                If GridControl Is Nothing OrElse GridControl.CurrentCell Is Nothing Then Return -1
                Return GridControl.CurrentCell.RowIndex
            End Get
        End Property

        Public Property FocusedColumn As DevExpress.XtraGrid.Columns.GridColumn
            Get
                If GridControl Is Nothing OrElse GridControl.CurrentCell Is Nothing Then Return Nothing
                Return TryCast(GridControl.Columns(GridControl.CurrentCell.ColumnIndex).Tag, DevExpress.XtraGrid.Columns.GridColumn)
            End Get
            Set(ByVal value As DevExpress.XtraGrid.Columns.GridColumn)
                If GridControl Is Nothing OrElse value Is Nothing OrElse Not GridControl.Columns.Contains(value.Name) Then Return
                Dim r As Integer = Math.Max(0, FocusedRowHandle)
                If r < GridControl.Rows.Count AndAlso GridControl.Columns(value.Name).Visible Then GridControl.CurrentCell = GridControl.Rows(r).Cells(value.Name)
            End Set
        End Property

        Public Function GetRowCellValue(ByVal rowHandle As Integer, ByVal fieldName As String) As Object
            Dim v As DataRowView = RowView(rowHandle)
            If v Is Nothing OrElse Not v.Row.Table.Columns.Contains(fieldName) Then Return Nothing
            Return v(fieldName)
        End Function

        Public Function GetFocusedRowCellValue(ByVal column As DevExpress.XtraGrid.Columns.GridColumn) As Object
            Return GetRowCellValue(FocusedRowHandle, column.FieldName)
        End Function

        ''' <summary>The value in the cell editor while editing, else the focused cell's value.</summary>
        Public Property EditingValue As Object
            Get
                If GridControl Is Nothing OrElse GridControl.CurrentCell Is Nothing Then Return Nothing
                ' While a cell is being edited, this gives the editor's text as a String: a list
                ' column gives its description and a number column its typed text. DevExpress
                ' gives the editor's edit value instead.
                If GridControl.IsCurrentCellInEditMode AndAlso GridControl.EditingControl IsNot Nothing Then Return GridControl.EditingControl.Text
                Return GridControl.CurrentCell.Value
            End Get
            Set(ByVal value As Object)
                If GridControl Is Nothing OrElse GridControl.CurrentCell Is Nothing Then Return
                If GridControl.IsCurrentCellInEditMode AndAlso GridControl.EditingControl IsNot Nothing Then
                    GridControl.EditingControl.Text = If(value Is Nothing, "", value.ToString)
                Else
                    SetFocusedValue(value)
                End If
            End Set
        End Property

        Public Sub SetFocusedValue(ByVal value As Object)
            If GridControl Is Nothing OrElse GridControl.CurrentCell Is Nothing Then Return
            If GridControl.IsCurrentCellInEditMode Then GridControl.EndEdit()
            Dim v As DataRowView = RowView(FocusedRowHandle)
            Dim col As DevExpress.XtraGrid.Columns.GridColumn = FocusedColumn
            If v Is Nothing OrElse col Is Nothing Then
                GridControl.CurrentCell.Value = value
            Else
                v(col.FieldName) = If(value, DBNull.Value)
                GridControl.InvalidateRow(FocusedRowHandle)
            End If
        End Sub

        Public Sub MoveLast()
            If RowCount = 0 Then Return
            Dim c As Integer = If(GridControl.CurrentCell Is Nothing, FirstVisibleColumn(), GridControl.CurrentCell.ColumnIndex)
            If c >= 0 Then GridControl.CurrentCell = GridControl.Rows(RowCount - 1).Cells(c)
        End Sub

        Protected Function FirstVisibleColumn() As Integer
            For Each c As DataGridViewColumn In GridControl.Columns
                If c.Visible Then Return c.Index
            Next
            Return -1
        End Function
    End Class
End Namespace

Namespace DevExpress.XtraGrid.Views.Grid
    Public Enum GroupFooterShowMode
        Hidden = 0
        Visible = 1
    End Enum

    Public Enum NewItemRowPosition
        None = 0
        Top = 1
        Bottom = 2
    End Enum

    Public Class GridOptionsCustomization
        Public Property AllowRowSizing As Boolean
    End Class

    ''' <summary>
    ''' Both options are only stored, so Enter and Tab keep DataGridView's own handling, whereas
    ''' DevExpress's view moves between cells as these options say.
    ''' </summary>
    Public Class GridOptionsNavigation
        Public Property EnterMoveNextColumn As Boolean
        Public Property UseTabKey As Boolean
    End Class

    ''' <summary>
    ''' Only NewItemRowPosition is read here, by AllowInsert; the other options are only stored. No
    ''' group panel, filter panel, automatic column widths or even-row colouring appear, unlike
    ''' DevExpress's view, which applies them.
    ''' </summary>
    Public Class GridOptionsView
        Public Property ColumnAutoWidth As Boolean
        Public Property EnableAppearanceEvenRow As Boolean
        Public Property NewItemRowPosition As NewItemRowPosition
        Public Property ShowFilterPanelMode As DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode
        Public Property ShowGroupPanel As Boolean
    End Class

    Public Class GridViewAppearances
        Public ReadOnly Property FocusedCell As New DevExpress.Utils.AppearanceObject
    End Class

    ''' <summary>Lays out the grid's columns from its own and raises the grid events.</summary>
    Public Class GridView
        Inherits DevExpress.XtraGrid.Views.Base.ColumnView
        Private m_lastRow As Object = New Object
        Private m_lastHandle As Integer = -1
        Private m_syncing As Boolean
        Private m_validating As Boolean
        Public Property CustomizationFormBounds As Rectangle
        Public Property GroupFooterShowMode As GroupFooterShowMode
        ''' <summary>
        ''' RowHeight and GroupFooterShowMode are only stored, so rows keep DataGridView's height
        ''' and no group footer is drawn, while DevExpress's view uses both.
        ''' </summary>
        Public Property RowHeight As Integer
        Public ReadOnly Property Appearance As New GridViewAppearances
        Public ReadOnly Property OptionsCustomization As New GridOptionsCustomization
        Public ReadOnly Property OptionsNavigation As New GridOptionsNavigation
        Public ReadOnly Property OptionsView As New GridOptionsView
        ''' <summary>
        ''' CustomDrawCell is the only event this view declares; focus changes and row checks reach
        ''' only subclasses, through OnFocusedRowChanged and OnBeforeRowUpdate. DevExpress's view
        ''' also raises public FocusedRowChanged and ValidateRow events.
        ''' </summary>
        Public Event CustomDrawCell As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventHandler

        Public Property LeftCoord As Integer
            Get
                Return If(GridControl Is Nothing, 0, GridControl.HorizontalScrollingOffset)
            End Get
            Set(ByVal value As Integer)
                If GridControl IsNot Nothing Then GridControl.Scorri(Math.Max(0, value))
            End Set
        End Property

        ''' <summary>Whether rows may be edited and appended; the host's view adds its own switches.</summary>
        Protected Overridable ReadOnly Property AllowUpdate As Boolean
            Get
                Return True
            End Get
        End Property
        Protected Overridable ReadOnly Property AllowInsert As Boolean
            Get
                Return OptionsView.NewItemRowPosition <> NewItemRowPosition.None
            End Get
        End Property

        Friend Sub RaiseCustomDrawCell(ByVal e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs)
            RaiseEvent CustomDrawCell(Me, e)
        End Sub

        Public Overrides Sub EndInit()
            MyBase.EndInit()
            If InitCount = 0 Then SyncColumns()
        End Sub

        Friend Overrides Sub ColumnChanged(ByVal col As DevExpress.XtraGrid.Columns.GridColumn, ByVal bLayout As Boolean)
            If InitCount > 0 OrElse GridControl Is Nothing Then Return
            If Not bLayout AndAlso GridControl.Columns.Contains(col.Name) Then
                ApplyColumn(GridControl.Columns(col.Name), col)
            ElseIf bLayout OrElse col.Visible Then
                SyncColumns()
            End If
        End Sub

        Private Sub ApplyColumn(ByVal dc As DataGridViewColumn, ByVal col As DevExpress.XtraGrid.Columns.GridColumn)
            dc.HeaderText = col.Caption
            dc.ReadOnly = Not ColonnaModificabile(col) OrElse col.ParamKind = "CHK"
        End Sub

        Friend Function ColonnaModificabile(ByVal col As DevExpress.XtraGrid.Columns.GridColumn) As Boolean
            Return col.Editable AndAlso AllowUpdate
        End Function

        ''' <summary>Rebuilds the grid's columns from the visible columns of the view, in VisibleIndex order.</summary>
        Public Sub SyncColumns()
            If GridControl Is Nothing OrElse InitCount > 0 Then Return
            m_syncing = True
            Try
                Dim g As DevExpress.XtraGrid.GridControl = GridControl
                Dim focused As DevExpress.XtraGrid.Columns.GridColumn = FocusedColumn
                Dim shown = ColonneInOrdine()
                g.AllowUserToAddRows = AllowInsert AndAlso AllowUpdate
                g.Scorri(0)
                g.Columns.Clear()
                For Each col In shown
                    Dim dc As DataGridViewColumn
                    Select Case col.ParamKind
                        Case "CMB"
                            dc = New DataGridViewComboBoxColumn With {.CellTemplate = New DevExpress.XtraGrid.Columns.CellaLista, .DataSource = col.ComboSource, .DisplayMember = col.ComboDisplay, .ValueMember = col.ComboValue, .DisplayStyle = DataGridViewComboBoxDisplayStyle.Nothing}
                        Case Else
                            dc = New DataGridViewTextBoxColumn With {.MaxInputLength = If(col.MaxLength > 0, col.MaxLength, 32767)}
                            If col.FormatString <> "" Then dc.DefaultCellStyle.Format = col.FormatString
                            If col.ParamKind = "NUM" Then dc.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                    End Select
                    dc.Name = col.Name
                    dc.DataPropertyName = col.FieldName
                    dc.Width = Math.Max(20, col.Width)
                    ' Every column is made unsortable and a column's AllowSort is never read,
                    ' whereas in DevExpress a click on a column header sorts the view unless
                    ' sorting is turned off.
                    dc.SortMode = DataGridViewColumnSortMode.NotSortable
                    dc.Tag = col
                    ApplyColumn(dc, col)
                    g.Columns.Add(dc)
                Next
                If focused IsNot Nothing Then FocusedColumn = focused
            Finally
                m_syncing = False
            End Try
        End Sub

        Private Function ColonneInOrdine() As List(Of DevExpress.XtraGrid.Columns.GridColumn)
            Dim l As New List(Of DevExpress.XtraGrid.Columns.GridColumn)
            For Each c In Columns
                If c.Visible Then l.Add(c)
            Next
            Return l.OrderBy(Function(c) If(c.VisibleIndex < 0, Integer.MaxValue, c.VisibleIndex)).ToList()
        End Function

        ''' <summary>Raises the focused-row change when the grid's current row moved to another row.</summary>
        Friend Sub CheckFocusedRow()
            If m_syncing OrElse GridControl Is Nothing Then Return
            Dim h As Integer = FocusedRowHandle
            '---- no focused cell while the list still has items: Mono's grid is rebuilding its rows, and focuses the same item again after
            Dim bs As BindingSource = TryCast(GridControl.DataSource, BindingSource)
            If h < 0 AndAlso bs IsNot Nothing AndAlso bs.Count > 0 Then Return
            Dim item As Object = If(h >= 0 AndAlso h < GridControl.Rows.Count, GridControl.Rows(h).DataBoundItem, Nothing)
            If h = m_lastHandle AndAlso item Is m_lastRow Then Return
            Dim prev As Integer = m_lastHandle
            m_lastHandle = h
            m_lastRow = item
            OnFocusedRowChanged(New DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs(prev, h))
        End Sub

        Protected Overridable Sub OnFocusedRowChanged(ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs)
        End Sub

        ''' <summary>Asks, through OnBeforeRowUpdate, whether an edited row may be left.</summary>
        Friend Function CanLeaveRow(ByVal rowHandle As Integer) As Boolean
            If m_syncing OrElse m_validating Then Return True
            GridControl.EndEdit()
            If GridControl.ScartaRigaVuota() Then Return True
            Dim v As DataRowView = RowView(rowHandle)
            Dim dirty As Boolean = GridControl.IsCurrentRowDirty OrElse (v IsNot Nothing AndAlso (v.IsNew OrElse v.IsEdit OrElse v.Row.RowState = DataRowState.Modified OrElse v.Row.RowState = DataRowState.Added))
            If Not dirty Then Return True
            m_validating = True
            Try
                Dim e As New DevExpress.XtraGrid.Views.Base.RowAllowEventArgs(rowHandle)
                OnBeforeRowUpdate(e)
                Return e.Allow
            Finally
                m_validating = False
            End Try
        End Function

        Protected Overridable Sub OnBeforeRowUpdate(ByVal e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs)
        End Sub
    End Class
End Namespace
