' Stands in for the Infragistics Windows Forms controls: the grid, bound to the first table of a
' DataSet, which shows a header and one control a cell for each visible column.
Imports System.Collections.ObjectModel
Imports Infragistics.Win.UltraWinEditors

Namespace Infragistics.Win.UltraWinGrid

    Public Enum AddNewBoxStyle
        Compact
    End Enum

    Public Enum AutoFitStyle
        ResizeAllColumns
    End Enum

    Public Enum AllowAddNew
        Yes
        No
    End Enum

    Public Enum CellClickAction
        EditAndSelectText
    End Enum

    Public Enum SelectType
        [Single]
        Extended
    End Enum

    Public Enum UpdateMode
        OnUpdate
    End Enum

    Public Enum HeaderClickAction
        [Select]
    End Enum

    Public Enum ScrollStyle
        Immediate
    End Enum

    Public Enum RowSelectorNumberStyle
        ListIndex
    End Enum

    Public Enum RowEditTemplateUIType
        None
    End Enum

    Public Enum Activation
        AllowEdit
        NoEdit
    End Enum

    Public Enum ColumnStyle
        CheckBox = 1
    End Enum

    Public Enum ColumnAutoSizeMode
        AllRowsInBand
    End Enum

    Public Enum PerformAutoSizeType
        VisibleRows
    End Enum

    Public Enum GridRowType
        DataRow
    End Enum

    Public Class InitializeLayoutEventArgs
        Inherits EventArgs

        Public ReadOnly Property Layout As UltraGridLayout

        Friend Sub New(ByVal layout As UltraGridLayout)
            Me.Layout = layout
        End Sub
    End Class

    Public Class CellEventArgs
        Inherits EventArgs

        Public ReadOnly Property Cell As UltraGridCell

        Friend Sub New(ByVal cell As UltraGridCell)
            Me.Cell = cell
        End Sub
    End Class

    Public Class BeforeRowsDeletedEventArgs
        Inherits CancelEventArgs

        Public ReadOnly Property Rows As UltraGridRow()
        Public Property DisplayPromptMsg As Boolean = True

        Friend Sub New(ByVal rows As UltraGridRow())
            Me.Rows = rows
        End Sub
    End Class

    Public Class AddNewBox
        Public Property ButtonConnectorStyle As UIElementBorderStyle
        Public Property ButtonStyle As UIElementButtonStyle
        Public Property Prompt As String
        Public Property Style As AddNewBoxStyle
    End Class

    Public Class UltraGridOverride
        Public Property AllowAddNew As AllowAddNew
        Public Property AllowDelete As DefaultableBoolean
        Public Property AllowUpdate As DefaultableBoolean
        Public Property CellClickAction As CellClickAction
        Public Property SelectTypeCell As SelectType
        Public Property SelectTypeRow As SelectType
        Public Property HeaderClickAction As HeaderClickAction
        Public Property RowSelectorNumberStyle As RowSelectorNumberStyle
        Public Property RowEditTemplateUIType As RowEditTemplateUIType
    End Class

    Public Class UltraGridLayout
        Public ReadOnly Property BandsSerializer As New List(Of UltraGridBand)
        Public ReadOnly Property Override As New UltraGridOverride
        Public ReadOnly Property AddNewBox As New AddNewBox
        Public Property AutoFitStyle As AutoFitStyle
        Public Property CaptionVisible As DefaultableBoolean
        Public Property ScrollStyle As ScrollStyle

        Public ReadOnly Property Bands(ByVal index As Integer) As UltraGridBand
            Get
                Return BandsSerializer(index)
            End Get
        End Property
    End Class

    Public Class UltraGridColumn
        Friend mbBound As Boolean

        Public ReadOnly Property Key As String
        Public Property DataType As Type
        Public Property CellActivation As Activation
        Public Property Style As ColumnStyle
        Public Property AutoSizeMode As ColumnAutoSizeMode
        Public Property Editor As Object
        Public Property MinValue As Object
        Public Property MaxWidth As Integer
        Public Property Hidden As Boolean

        Friend Sub New(ByVal key As String)
            Me.Key = key
        End Sub
    End Class

    Public Class ColumnsCollection
        Inherits KeyedCollection(Of String, UltraGridColumn)

        Public Overloads Function IndexOf(ByVal key As String) As Integer
            Return If(Contains(key), IndexOf(Item(key)), -1)
        End Function

        Public Overloads Function Insert(ByVal index As Integer, ByVal key As String) As UltraGridColumn
            Dim oColumn As New UltraGridColumn(key)
            Insert(index, oColumn)
            Return oColumn
        End Function

        Protected Overrides Function GetKeyForItem(ByVal item As UltraGridColumn) As String
            Return item.Key
        End Function
    End Class

    Public Class SortedColumnsCollection
        Private ReadOnly moBand As UltraGridBand
        Friend ReadOnly moKeys As New List(Of KeyValuePair(Of String, Boolean))

        Friend Sub New(ByVal band As UltraGridBand)
            ' The groupBy argument is ignored in this stub, so rows are only sorted; in the real
            ' grid, true groups the rows by that column under group-by rows.
            moBand = band
        End Sub

        Public Sub Clear()
            moKeys.Clear()
        End Sub

        Public Sub Add(ByVal key As String, ByVal descending As Boolean, ByVal groupBy As Boolean)
            moKeys.Add(New KeyValuePair(Of String, Boolean)(key, descending))
            moBand.mSortRows()
        End Sub
    End Class

    Public Class UltraGridBand
        Friend moGrid As UltraGrid

        Public Property AddButtonCaption As String
        Public ReadOnly Property Columns As New ColumnsCollection
        Public ReadOnly Property Override As New UltraGridOverride
        Public ReadOnly Property SortedColumns As SortedColumnsCollection

        ''' <summary>
        ''' Both arguments are ignored in this stub, so the band gets no key and no parent band,
        ''' unlike the real grid's band.
        ''' </summary>
        Public Sub New(ByVal key As String, ByVal parentIndex As Integer)
            SortedColumns = New SortedColumnsCollection(Me)
        End Sub

        ''' <summary>
        ''' The rowType argument is ignored and every row of the grid is returned in display order;
        ''' the real method returns only the rows of the requested type in this band.
        ''' </summary>
        Public Function GetRowEnumerator(ByVal rowType As GridRowType) As IEnumerable(Of UltraGridRow)
            Return moGrid.Rows.ToList()
        End Function

        ''' <summary>
        ''' Empty in this stub, so widths stay as mShowRows fixes them; the real method resizes the
        ''' columns to fit their content.
        ''' </summary>
        Public Sub PerformAutoResizeColumns(ByVal sizeHiddenColumns As Boolean, ByVal autoSizeType As PerformAutoSizeType)
        End Sub

        ''' <summary>
        ''' A stable sort by the sorted columns in order, comparing the cells' values.
        ''' </summary>
        Friend Sub mSortRows()
            Dim oSorted As List(Of UltraGridRow) = moGrid.Rows.OrderBy(Function(r) r, Comparer(Of UltraGridRow).Create(AddressOf mCompareRows)).ToList()
            moGrid.Rows.mReplace(oSorted)
            moGrid.mShowRows()
        End Sub

        Private Function mCompareRows(ByVal oRow1 As UltraGridRow, ByVal oRow2 As UltraGridRow) As Integer
            For Each oKey As KeyValuePair(Of String, Boolean) In SortedColumns.moKeys
                Dim oValue1 As Object = oRow1.Cells(oKey.Key).Value
                Dim oValue2 As Object = oRow2.Cells(oKey.Key).Value
                Dim iOrder As Integer = Comparer.Default.Compare(If(IsDBNull(oValue1), Nothing, oValue1), If(IsDBNull(oValue2), Nothing, oValue2))
                If iOrder <> 0 Then Return If(oKey.Value, -iOrder, iOrder)
            Next
            Return 0
        End Function
    End Class

    Public Class RowsCollection
        Inherits Collection(Of UltraGridRow)

        ''' <summary>
        ''' Empty in this stub, whose rows have no child rows; the real method expands rows to show
        ''' their child rows, through all levels when recursive is true.
        ''' </summary>
        Public Sub ExpandAll(ByVal recursive As Boolean)
        End Sub

        Friend Sub mReplace(ByVal rows As IEnumerable(Of UltraGridRow))
            Items.Clear()
            For Each oRow As UltraGridRow In rows
                Items.Add(oRow)
            Next
        End Sub
    End Class

    Public Class UltraGridRow
        Private ReadOnly moGrid As UltraGrid
        Private ReadOnly moCells As New Dictionary(Of String, UltraGridCell)
        Friend ReadOnly moDataRow As DataRow

        Friend Sub New(ByVal grid As UltraGrid, ByVal dataRow As DataRow)
            moGrid = grid
            moDataRow = dataRow
        End Sub

        Public ReadOnly Property Cells(ByVal key As String) As UltraGridCell
            Get
                Dim oColumn As UltraGridColumn = moGrid.DisplayLayout.Bands(0).Columns(key)
                Dim oCell As UltraGridCell = Nothing
                If Not moCells.TryGetValue(key, oCell) Then
                    oCell = New UltraGridCell(moGrid, Me, oColumn)
                    moCells.Add(key, oCell)
                End If
                Return oCell
            End Get
        End Property

        Public ReadOnly Property Index As Integer
            Get
                Return moGrid.Rows.IndexOf(Me)
            End Get
        End Property

        Public Sub Activate()
            moGrid.ActiveRow = Me
        End Sub

        Public Sub RefreshSortPosition()
            moGrid.DisplayLayout.Bands(0).mSortRows()
        End Sub
    End Class

    ''' <summary>
    ''' A cell of a table column reads and writes its DataRow's field; one of an inserted column
    ''' keeps its own value. While the user types in its edit box, Text is the typed text.
    ''' </summary>
    Public Class UltraGridCell
        Private ReadOnly moGrid As UltraGrid
        Private moValue As Object
        Private moEditor As Object
        Private moOwnControl As Control
        Private msTyped As String
        Private mbShowing As Boolean
        Friend moControl As Control

        Public ReadOnly Property Row As UltraGridRow
        Public ReadOnly Property Column As UltraGridColumn
        Public ReadOnly Property Appearance As New Appearance
        Public ReadOnly Property SelectedAppearance As New Appearance

        Friend Sub New(ByVal grid As UltraGrid, ByVal row As UltraGridRow, ByVal column As UltraGridColumn)
            moGrid = grid
            Me.Row = row
            Me.Column = column
        End Sub

        Public Property Value As Object
            Get
                Return If(Column.mbBound, Row.moDataRow(Column.Key), moValue)
            End Get
            Set(ByVal value As Object)
                If Column.mbBound Then
                    Row.moDataRow(Column.Key) = If(value, DBNull.Value)
                Else
                    moValue = value
                End If
                msTyped = Nothing
                mShowValue()
            End Set
        End Property

        Public ReadOnly Property Text As String
            Get
                Return If(msTyped, Convert.ToString(Value))
            End Get
        End Property

        Public Property EditorComponent As Object
            Get
                Return moEditor
            End Get
            Set(ByVal value As Object)
                moEditor = value
                moGrid.mShowRows()
            End Set
        End Property

        Public Sub Refresh()
            If moControl Is Nothing Then Return
            moControl.ForeColor = Appearance.ForeColor
            If msTyped Is Nothing Then mShowValue()
        End Sub

        ''' <summary>
        ''' The control that shows this cell: its editor's editing control, a check box, or an
        ''' edit box (read-only where the column allows no edit).
        ''' </summary>
        Friend Function mGetControl() As Control
            Dim oEditor As UltraControlContainerEditor = TryCast(moEditor, UltraControlContainerEditor)
            Dim oControl As Control = If(oEditor Is Nothing, moOwnControl, oEditor.EditingControl)
            If oControl Is Nothing Then
                If Column.Style = ColumnStyle.CheckBox Then
                    oControl = New CheckBox
                Else
                    oControl = New TextBox With {.ReadOnly = Column.CellActivation = Activation.NoEdit}
                End If
                moOwnControl = oControl
            End If
            If oControl IsNot moControl Then
                moControl = oControl
                oControl.Tag = Me
                AddHandler oControl.Enter, AddressOf mEntered
                If TypeOf oControl Is TrackBar Then
                    DirectCast(oControl, TrackBar).AutoSize = False
                    AddHandler DirectCast(oControl, TrackBar).Scroll, AddressOf mUserChanged
                ElseIf TypeOf oControl Is CheckBox Then
                    AddHandler DirectCast(oControl, CheckBox).CheckedChanged, AddressOf mUserChanged
                Else
                    AddHandler oControl.TextChanged, AddressOf mUserChanged
                    AddHandler oControl.Leave, AddressOf mLeft
                End If
                Refresh()
            End If
            Return oControl
        End Function

        Private Sub mShowValue()
            If moControl Is Nothing Then Return
            Dim oValue As Object = Value
            Dim oEditor As UltraControlContainerEditor = TryCast(moEditor, UltraControlContainerEditor)
            mbShowing = True
            Try
                If oEditor IsNot Nothing Then
                    If oValue IsNot Nothing AndAlso Not IsDBNull(oValue) Then CallByName(moControl, oEditor.EditingControlPropertyName, CallType.Let, oValue)
                ElseIf TypeOf moControl Is CheckBox Then
                    DirectCast(moControl, CheckBox).Checked = TypeOf oValue Is Boolean AndAlso CBool(oValue)
                Else
                    moControl.Text = Text
                End If
            Finally
                mbShowing = False
            End Try
        End Sub

        Private Sub mEntered(ByVal sender As Object, ByVal e As EventArgs)
            If sender Is moControl Then moGrid.mActivateCell(Me)
        End Sub

        ''' <summary>
        ''' A user's edit: a moved trackbar or a checked box sets the value; typed text is kept
        ''' aside until the user leaves the cell.
        ''' </summary>
        Private Sub mUserChanged(ByVal sender As Object, ByVal e As EventArgs)
            If sender IsNot moControl OrElse mbShowing Then Return
            Dim oEditor As UltraControlContainerEditor = TryCast(moEditor, UltraControlContainerEditor)
            If oEditor IsNot Nothing Then
                Value = CallByName(moControl, oEditor.EditingControlPropertyName, CallType.Get)
            ElseIf TypeOf moControl Is CheckBox Then
                Value = DirectCast(moControl, CheckBox).Checked
            Else
                msTyped = moControl.Text
            End If
            moGrid.mRaiseCellChange(Me)
        End Sub

        ''' <summary>
        ''' Typed text is kept when it converts to the column's type and is not below its MinValue;
        ''' otherwise the cell shows its value again.
        ''' </summary>
        Private Sub mLeft(ByVal sender As Object, ByVal e As EventArgs)
            If sender IsNot moControl OrElse msTyped Is Nothing Then Return
            Dim oType As Type = If(Column.DataType, GetType(String))
            Dim oTyped As Object = Nothing
            Try
                oTyped = Convert.ChangeType(msTyped, oType)
                If Column.MinValue IsNot Nothing AndAlso Comparer.Default.Compare(oTyped, Convert.ChangeType(Column.MinValue, oType)) < 0 Then oTyped = Nothing
            Catch ex As Exception When TypeOf ex Is FormatException OrElse TypeOf ex Is OverflowException OrElse TypeOf ex Is InvalidCastException
            End Try
            msTyped = Nothing
            If oTyped Is Nothing Then mShowValue() Else Value = oTyped
        End Sub
    End Class

    Public Class UltraGrid
        Inherits Panel
        Implements ISupportInitialize

        Private Const ciHeaderHeight As Integer = 20
        Private Const ciRowHeight As Integer = 30

        Private moDataSource As Object
        Private moTable As DataTable
        Private moActiveRow As UltraGridRow
        Private mbInitializing As Boolean
        Private ReadOnly moHeaders As New List(Of Label)

        Public Event InitializeLayout As EventHandler(Of InitializeLayoutEventArgs)
        Public Event AfterCellActivate As EventHandler
        Public Event AfterRowActivate As EventHandler
        Public Event CellChange As EventHandler(Of CellEventArgs)
        Public Event BeforeRowsDeleted As EventHandler(Of BeforeRowsDeletedEventArgs)
        Public Event AfterRowsDeleted As EventHandler

        Public ReadOnly Property DisplayLayout As New UltraGridLayout
        Public ReadOnly Property Rows As New RowsCollection
        Public ReadOnly Property ActiveCell As UltraGridCell
        Public Property UpdateMode As UpdateMode

        Public Sub New()
            AutoScroll = True
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        ''' <summary>
        ''' Binds band 0 to the DataSet's first table: a column for each table column and a row for
        ''' each table row, in table order; then raises InitializeLayout.
        ''' </summary>
        Public Property DataSource As Object
            Get
                Return moDataSource
            End Get
            Set(ByVal value As Object)
                If moTable IsNot Nothing Then RemoveHandler moTable.RowChanged, AddressOf mTableRowChanged
                moDataSource = value
                ' Only a DataSet is accepted here, and only its first table is bound: any other
                ' source fails the cast, whereas the real grid binds other list sources such as a
                ' DataTable and shows related tables as child bands.
                moTable = DirectCast(value, DataSet).Tables(0)
                AddHandler moTable.RowChanged, AddressOf mTableRowChanged
                If DisplayLayout.BandsSerializer.Count = 0 Then DisplayLayout.BandsSerializer.Add(New UltraGridBand("", -1))
                Dim oBand As UltraGridBand = DisplayLayout.Bands(0)
                oBand.moGrid = Me
                oBand.Columns.Clear()
                For Each oDataColumn As DataColumn In moTable.Columns
                    oBand.Columns.Add(New UltraGridColumn(oDataColumn.ColumnName) With {.DataType = oDataColumn.DataType, .mbBound = True})
                Next
                moActiveRow = Nothing
                _ActiveCell = Nothing
                Rows.mReplace(moTable.Rows.Cast(Of DataRow)().Select(Function(r) New UltraGridRow(Me, r)))
                mbInitializing = True
                RaiseEvent InitializeLayout(Me, New InitializeLayoutEventArgs(DisplayLayout))
                mbInitializing = False
                mShowRows()
            End Set
        End Property

        Public Property ActiveRow As UltraGridRow
            Get
                Return moActiveRow
            End Get
            Set(ByVal value As UltraGridRow)
                If value Is moActiveRow Then Return
                moActiveRow = value
                RaiseEvent AfterRowActivate(Me, EventArgs.Empty)
            End Set
        End Property

        Private Sub mTableRowChanged(ByVal sender As Object, ByVal e As DataRowChangeEventArgs)
            If e.Action <> DataRowAction.Add Then Return
            Rows.Add(New UltraGridRow(Me, e.Row))
            mShowRows()
        End Sub

        Friend Sub mActivateCell(ByVal cell As UltraGridCell)
            If cell Is _ActiveCell Then Return
            _ActiveCell = cell
            RaiseEvent AfterCellActivate(Me, EventArgs.Empty)
        End Sub

        Friend Sub mRaiseCellChange(ByVal cell As UltraGridCell)
            RaiseEvent CellChange(Me, New CellEventArgs(cell))
        End Sub

        ''' <summary>
        ''' Lays out a header for each visible column and each row's cell controls below it.
        ''' </summary>
        Friend Sub mShowRows()
            If mbInitializing OrElse moTable Is Nothing Then Return
            SuspendLayout()
            Controls.Clear()
            For Each oHeader As Label In moHeaders
                oHeader.Dispose()
            Next
            moHeaders.Clear()
            Dim iLeft As Integer = AutoScrollPosition.X
            For Each oColumn As UltraGridColumn In DisplayLayout.Bands(0).Columns
                If oColumn.Hidden Then Continue For
                ' Widths are fixed by the kind of cell, and MaxWidth and AutoSizeMode are never
                ' read, unlike the real grid, which sizes columns from their width settings.
                Dim iWidth As Integer = If(oColumn.Editor IsNot Nothing, 160, If(oColumn.Style = ColumnStyle.CheckBox, 90, 100))
                Dim oHeader As New Label With {.Text = oColumn.Key, .BorderStyle = BorderStyle.FixedSingle, .Bounds = New Rectangle(iLeft, AutoScrollPosition.Y, iWidth, ciHeaderHeight)}
                moHeaders.Add(oHeader)
                Controls.Add(oHeader)
                For Each oRow As UltraGridRow In Rows
                    Dim oControl As Control = oRow.Cells(oColumn.Key).mGetControl()
                    oControl.Bounds = New Rectangle(iLeft, AutoScrollPosition.Y + ciHeaderHeight + oRow.Index * ciRowHeight, iWidth, ciRowHeight)
                    Controls.Add(oControl)
                Next
                iLeft += iWidth
            Next
            ResumeLayout()
        End Sub

        ''' <summary>
        ''' The Delete key, outside an edit box, deletes the active row unless a BeforeRowsDeleted
        ''' handler cancels it.
        ''' </summary>
        Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean
            ' The band's AllowDelete setting is not checked, and no confirmation prompt is shown
            ' even when DisplayPromptMsg stays true; the real grid honours both.
            If keyData <> Keys.Delete OrElse moActiveRow Is Nothing OrElse Controls.OfType(Of TextBox)().Any(Function(t) t.Focused AndAlso Not t.ReadOnly) Then
                Return MyBase.ProcessCmdKey(msg, keyData)
            End If
            Dim oRow As UltraGridRow = moActiveRow
            Dim oArgs As New BeforeRowsDeletedEventArgs(New UltraGridRow() {oRow})
            RaiseEvent BeforeRowsDeleted(Me, oArgs)
            If oArgs.Cancel Then Return True
            moTable.Rows.Remove(oRow.moDataRow)
            Rows.Remove(oRow)
            moActiveRow = Nothing
            _ActiveCell = Nothing
            mShowRows()
            RaiseEvent AfterRowsDeleted(Me, EventArgs.Empty)
            Return True
        End Function
    End Class

End Namespace
