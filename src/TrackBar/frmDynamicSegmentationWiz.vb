' A Windows Forms dialog that splits shape parts into segments in an Infragistics grid, where each
' row holds a start distance and a length inside its part. Rows live in a "Segments" DataTable.
' When the grid is bound, InitializeLayout adds two unbound track-bar columns and gives each cell
' its own track-bar editor. Edits arrive through CellChange and go to mUpdateFromCellChange. That
' method clamps the value and copies it between a number cell and its track-bar twin. It then has
' the mAdjustMinMax methods narrow the track-bar ranges of neighbouring rows in the same feature
' and part, so their ranges do not overlap. After each change, mEnableAddSegmentButton decides
' whether the active part still has room for another segment.
#Region "Imports"
Imports System.Collections.ObjectModel
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinGrid
#End Region


Namespace TrackBar
Public Class frmDynamicSegmentationWiz

#Region "Private Enums"
    ''' <summary>
    ''' Chooses whether dataset names begin with "Line " or "Polygon ". The constructor starts the
    ''' form in LineMode.
    ''' </summary>
    Private Enum EnumSourceShapeMode
        LineMode = 1
        PolygonMode = 2
    End Enum
#End Region

#Region "Private Constants"
    Private Const csSegmentLabel As String = "SegmentLabel"
    Private Const csEditing As String = "Editing"
    Private Const csEditingYes As String = "Yes"
    Private Const csEditingNo As String = "No"
#End Region

#Region " Private Members  "
    Private meSourceMode As EnumSourceShapeMode
    ''' <summary>
    ''' Segments supplied to the form, if any. When it is Nothing, the first grid row is activated
    ''' and the save button is hidden. Entries store ShapePartId one based, while grid rows store it
    ''' zero based (entry value minus 1).
    ''' </summary>
    Private moLineSegmentCollection As LineSegmentCollection
    ''' <summary>
    ''' One DataSet per shape part, each holding a "Segments" table. mSetDataSource binds the grid
    ''' to index 0.
    ''' </summary>
    Private moShapePartDatasets As Collection(Of DataSet)
    ''' <summary>
    ''' Together with miFeatureKey, this is copied from the active row in AfterRowActivate, so it
    ''' tracks the row the user is on.
    ''' </summary>
    Private miShapePartId As Integer = -1
    Private miFeatureKey As Integer = 0
    Private miCurTabNum As Integer = 0
    Private miOrgKey As Integer
    Private msNameColumn As String
    Private msFeatureKeyColumn As String
    ''' <summary>
    ''' While True, the next InitializeLayout pass sets every row's "Segment Length" to the whole
    ''' part length and pins the start track bar to 0..0. That pass then clears the flag, and
    ''' mAddRowToSegmentsTable clears it when loaded segments are copied in.
    ''' </summary>
    Private mbSetSegmentLength As Boolean = True
    ''' <summary>
    ''' Re-entrancy guard. CellChange returns at once while mUpdateFromCellChange is writing cells.
    ''' </summary>
    Private mbUpdateFromCellChangeIsRunning As Boolean = False
    ''' <summary>
    ''' Delete markers. BeforeRowsDeleted resets these three fields and fills them only in its
    ''' branch that lets a delete go ahead. A part id of -1 means no part is marked.
    ''' </summary>
    Private miFeatureKeyForDelete As Integer = 0
    Private miPartIdForDelete As Integer = -1
    Private miSegmentIdForDelete As Integer = 0

#End Region

#Region "Public Methods"
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        meSourceMode = EnumSourceShapeMode.LineMode
    End Sub

#End Region

#Region "Private Methods"

#Region "Form Events"

    Private Sub frmDynamicSegmentationWiz_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
    End Sub

    Private Sub frmDynamicSegmentationWiz_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim sShapeType As String

        If meSourceMode = EnumSourceShapeMode.LineMode Then
            sShapeType = "Line"
        Else
            sShapeType = "Polygon"
        End If
    End Sub

#End Region

#Region "Data Grid Set Up Methods"
    ''' <summary>
    ''' Builds an empty DataSet for one shape part, holding a single "Segments" table. The column
    ''' order matters: InitializeLayout inserts its track-bar columns by position into this layout.
    ''' </summary>
    Private Function mCreateShapePartDataset(ByVal iShapeIndex As Integer) As DataSet
        Dim oDataTable As DataTable
        Dim oDataSet As New DataSet()
        Dim datacolumn As DataColumn
        Dim sSetName As String

        If meSourceMode = EnumSourceShapeMode.LineMode Then
            sSetName = "Line "
        Else
            sSetName = "Polygon "
        End If

        ' sSetName already ends in a space and another is added, so shape index 0 gives "Line  1"
        ' with two spaces.
        oDataSet.DataSetName = sSetName + " " + (iShapeIndex + 1).ToString

        oDataTable = New DataTable("Segments")

        datacolumn = New DataColumn("Rx to Segment", GetType(System.Boolean))
        oDataTable.Columns.Add(datacolumn)

        datacolumn = New DataColumn("Feature", GetType(System.String))
        oDataTable.Columns.Add(datacolumn)

        datacolumn = New DataColumn("FeatureKey", GetType(System.Int32))
        oDataTable.Columns.Add(datacolumn)

        ' Part and Segment are held as text, so the grid's sort on them compares strings.
        datacolumn = New DataColumn("Part", GetType(System.String))
        oDataTable.Columns.Add(datacolumn)

        datacolumn = New DataColumn("Segment", GetType(System.String))
        oDataTable.Columns.Add(datacolumn)

        datacolumn = New DataColumn("ShapePartId", GetType(System.Int32))
        oDataTable.Columns.Add(datacolumn)

        ' Distances and lengths are whole numbers. Every range check below works in Int32 units
        ' against the part length.
        datacolumn = New DataColumn("Start Distance", GetType(System.Int32))
        oDataTable.Columns.Add(datacolumn)

        datacolumn = New DataColumn("Segment Length", GetType(System.Int32))
        oDataTable.Columns.Add(datacolumn)

        oDataSet.Tables.Add(oDataTable)

        Return oDataSet
    End Function

    ''' <summary>
    ''' Entry point called from the Shown handler, so the grid is built only after the form is on
    ''' screen.
    ''' </summary>
    Private Sub mSetupGrid()
        mInitializeShapePartDatasets()
    End Sub

    ''' <summary>
    ''' Replaces the dataset collection with one dataset and seeds it with one default row: feature
    ''' key 999, part 1 (ShapePartId 0), segment "1", start 0 and length 100. The length of 100
    ''' matches the value mCurrentLinePartLength returns. The table is then bound to the grid.
    ''' </summary>
    Private Sub mInitializeShapePartDatasets()
        Dim oDataSet As DataSet
        Dim oTable As DataTable = New DataTable("Segments")
        Dim oDataRow As DataRow
        Dim sSetName As String

        If meSourceMode = EnumSourceShapeMode.LineMode Then
            sSetName = "Line "
        Else
            sSetName = "Polygon "
        End If

        moShapePartDatasets = New Collection(Of DataSet)

        moShapePartDatasets.Add(mCreateShapePartDataset(0))
        oDataSet = moShapePartDatasets.Item(0)
        oTable = oDataSet.Tables("Segments")

        ' add init default rows
        oDataRow = oTable.NewRow()
        oDataRow("Rx to Segment") = False
        oDataRow("Feature") = "Feature 1"
        oDataRow("FeatureKey") = 999
        oDataRow("Part") = 1
        oDataRow("Segment") = "1"
        oDataRow("Start Distance") = 0
        oDataRow("Segment Length") = 100
        oDataRow("ShapePartId") = 0
        oTable.Rows.Add(oDataRow)

        ' Marks the seeded row as unchanged before binding, so it does not count as a pending
        ' addition.
        oTable.AcceptChanges()
        mSetDataSource()
    End Sub

    ''' <summary>
    ''' Runs after rows are deleted. It makes sure some row is active, so later code that reads
    ''' ActiveRow finds one. Rows(0) requires at least one row to remain.
    ''' </summary>
    Private Sub mRenumberSegmentsAfterDeleteRow()
        Dim iPart, iTotalDistanceUsed, iPartLength, iDistanceUsed As Integer
        Dim iPartId As Integer = 0
        Dim oEditor As UltraWinEditors.UltraControlContainerEditor
        Dim uoBand As UltraWinGrid.UltraGridBand = ugrSegments.DisplayLayout.Bands(0)
        Dim oCell As UltraWinGrid.UltraGridCell
        Dim oTrackBar2 As UltraWinEditors.UltraTrackBar = Nothing
        Dim oTrackBar2Container As UltraWinEditors.UltraTrackBar = Nothing

        oEditor = Nothing
        oCell = Nothing


        If IsNothing(ugrSegments.ActiveRow) Then
            ugrSegments.ActiveRow = ugrSegments.Rows(0)
        End If
    End Sub

    ''' <summary>
    ''' Returns True for every row as written. BeforeRowsDeleted treats a True result as the last
    ''' segment and cancels the delete.
    ''' </summary>
    Private Function mRowIsTheLastSegment(ByVal oRow As UltraWinGrid.UltraGridRow) As Boolean
        Dim bRet As Boolean = True


        Return bRet
    End Function

    ''' <summary>
    ''' Binds dataset 0 to the grid, then clamps each row's stored values into range before setting
    ''' the track-bar limits. Binding raises InitializeLayout, which creates the "Set" columns and
    ''' their editors. The loops below read those cells, so the binding has to come first.
    ''' </summary>
    Private Sub mSetDataSource()
        Dim oDataSet As DataSet
        Dim oDataTable As DataTable
        Dim iShapeIndex As Integer = 0
        Dim iMax, iMin, iStartDistance, iSegmentLength As Integer
        Dim oBand As UltraWinGrid.UltraGridBand
        Dim oRow As UltraWinGrid.UltraGridRow
        Dim oCell As UltraWinGrid.UltraGridCell = Nothing
        iMax = -1
        iMin = -1
        iStartDistance = -1
        iSegmentLength = -1

        ugrSegments.DataSource = moShapePartDatasets.Item(iShapeIndex)
        oDataSet = moShapePartDatasets.Item(iShapeIndex)
        oDataTable = oDataSet.Tables("Segments")
        oBand = ugrSegments.DisplayLayout.Bands(0)

        ' First pass fixes each row on its own. The length is clamped using the row's current
        ' start, then the start is clamped using the new length. For example, with start 30 and
        ' length 90 the length max is 100-30=70, so the length becomes 70. The start max is then
        ' 100-70=30, so the start stays 30.
        For Each oRow In oBand.GetRowEnumerator(Infragistics.Win.UltraWinGrid.GridRowType.DataRow)
            oCell = oRow.Cells("Set Segment Length")
            iSegmentLength = oRow.Cells("Segment Length").Value
            ' For length keys, mGetMaxValue ignores the value passed in and reads the start from
            ' the row. Passing the previous row's start here does not change the result.
            iMax = mGetMaxValue(oCell.Column.Key, iStartDistance, oCell.Row)
            iMin = mGetMinValue(oCell.Column.Key, oCell.Row)
            If (iSegmentLength < iMin Or iSegmentLength > iMax) Then
                If iSegmentLength < iMin Then
                    iSegmentLength = iMin
                End If
                If iSegmentLength > iMax Then iSegmentLength = iMax
                oRow.Cells("Segment Length").Value = iSegmentLength
            End If
            oRow.Cells("Set Segment Length").Value = iSegmentLength

            oCell = oRow.Cells("Set Start Distance")
            iStartDistance = oRow.Cells("Start Distance").Value
            iMax = mGetMaxValue(oCell.Column.Key, iStartDistance, oCell.Row)
            iMin = mGetMinValue(oCell.Column.Key, oCell.Row)
            If (iStartDistance < iMin Or iStartDistance > iMax) Then
                If iStartDistance < iMin Then
                    iStartDistance = iMin
                End If
                ' If the start is past its max, the segment is moved to the end of the part. For
                ' example, length 70 and start 50 give a max of 30, so the start becomes 30. A
                ' segment longer than the whole part starts at 0 instead.
                If iStartDistance > iMax Then 'move to end in order to fit current length in
                    If iSegmentLength > mCurrentLinePartLength(oRow) Then
                        iStartDistance = 0 'this segment too big for the part
                    Else
                        iStartDistance = iMax
                    End If
                End If
                oRow.Cells("Start Distance").Value = iStartDistance
            End If
            oRow.Cells("Set Start Distance").Value = iStartDistance
        Next

        ' Second pass, run once every row holds in-range values. It narrows each row's track bars
        ' against the rows just before and after it in the same part.
        For Each oRow In oBand.GetRowEnumerator(Infragistics.Win.UltraWinGrid.GridRowType.DataRow)
            mAdjustMinMaxForSegmentLengthChange(oRow.Cells("Segment Length"))
            mAdjustMinMaxForStartOfSegmentChange(oRow.Cells("Start Distance"))
        Next

        ugrSegments.Rows.ExpandAll(True)
        ugrSegments.DisplayLayout.Override.HeaderClickAction = UltraWinGrid.HeaderClickAction.[Select]

        ' Sorting by FeatureKey, Feature, Part and Segment keeps each part's rows next to each
        ' other and in segment order. The neighbour checks that use Rows(index ± 1), and
        ' mGetLastSegmentRow, depend on this order.
        oBand.SortedColumns.Clear()
        oBand.SortedColumns.Add("FeatureKey", False, False)
        oBand.SortedColumns.Add("Feature", False, False)
        oBand.SortedColumns.Add("Part", False, False)
        oBand.SortedColumns.Add("Segment", False, False)


        ' Activating a row raises AfterRowActivate. With loaded segments, the first row whose
        ' length is above zero is chosen. If no row qualifies, no row is activated here.
        If IsNothing(moLineSegmentCollection) Then
            ugrSegments.Rows(0).Activate()
        Else
            Dim oRow2 As UltraGridRow
            For Each oRow2 In ugrSegments.Rows
                If CInt(oRow2.Cells("Segment Length").Value) > 0 Then
                    oRow2.Activate()
                    GoTo gt_Active_Done
                End If
            Next
        End If

gt_Active_Done:
        mEnableAddSegmentButton()
    End Sub


    ''' <summary>
    ''' Keeps ActiveRow in step with the activated cell, so the row handlers work on the row the
    ''' user clicked into.
    ''' </summary>
    Private Sub ugrSegments_AfterCellActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles ugrSegments.AfterCellActivate
        Dim oCell As UltraWinGrid.UltraGridCell
        oCell = ugrSegments.ActiveCell
        ugrSegments.ActiveRow = oCell.Row
    End Sub

    ''' <summary>
    ''' Records the active row's part id and feature key in the fields, then refreshes the part
    ''' styling and the dynamic segments for it.
    ''' </summary>
    Private Sub ugrSegments_AfterRowActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles ugrSegments.AfterRowActivate
        Dim oRow As UltraWinGrid.UltraGridRow
        oRow = ugrSegments.ActiveRow
        miShapePartId = CInt(oRow.Cells("ShapePartId").Value)
        miFeatureKey = CInt(oRow.Cells("FeatureKey").Value)

        mSetSelectedShapePartStyle()
        mCreateDynamicSegments()
    End Sub

    Private Sub mSetSelectedShapePartStyle()

    End Sub

    ''' <summary>
    ''' Upper limit for a length or start cell. The part length is fixed at 100 and iMin at 0, so
    ''' only the iMin = 0 branches are reached. For a length key the max is 100 minus the row's
    ''' start (start 30 gives 70), or 100 when the start is over 100. For a start key the max is 100
    ''' minus the row's length (length 40 gives 60). Any other key returns 0.
    ''' </summary>
    Private Function mGetMaxValue(ByVal sKey As String, ByVal iValue As Integer, ByVal oGridRow As UltraWinGrid.UltraGridRow) As Integer
        Dim iKey As Integer = oGridRow.Cells("FeatureKey").Value
        Dim iPartId As Integer = oGridRow.Cells("ShapePartId").Value
        Dim iPartLength As Integer
        Dim iMax, iMin As Integer
        Dim iSegmentLength, iStartdistance As Integer
        iPartLength = 100
        iSegmentLength = iValue
        iMin = 0
        If sKey = "Segment Length" Or sKey = "Set Segment Length" Then
            iSegmentLength = iValue
            iStartdistance = oGridRow.Cells("Start Distance").Value
            If iMin <> 0 Then
                If iStartdistance > iMin Then 'move start in order to fit current length in
                    If iPartLength > iMin Then
                        iMax = 1 'this segment too big for the part
                    Else
                        iMax = iMin - iPartLength
                    End If
                Else
                    iMax = iMin - iStartdistance
                End If
            Else
                If iStartdistance > iPartLength Then 'move start in order to fit current length in
                    iMax = iPartLength 'just put it at end
                Else
                    iMax = iPartLength - iStartdistance
                End If
            End If
        ElseIf sKey = "Start Distance" Or sKey = "Set Start Distance" Then
            iStartdistance = iValue
            iSegmentLength = oGridRow.Cells("Segment Length").Value
            If iMin <> 0 Then
                If iSegmentLength > iMin Then
                    iMax = 0
                Else
                    iMax = iMin - iSegmentLength
                End If
            Else
                If iSegmentLength > iPartLength Then 'move start in order to fit current length in
                    iMax = iPartLength
                Else
                    iMax = iPartLength - iSegmentLength
                End If
            End If
        End If

        Return iMax
    End Function

    ''' <summary>
    ''' Lower limit for a length or start cell. It returns 0 for every key.
    ''' </summary>
    Private Function mGetMinValue(ByVal sKey As String, ByVal oGridRow As UltraWinGrid.UltraGridRow) As Integer
        Dim iKey As Integer = oGridRow.Cells("FeatureKey").Value
        Dim iPartId As Integer = oGridRow.Cells("ShapePartId").Value
        Dim iPartLength As Integer
        Dim iMin As Integer

        iPartLength = 100
        iMin = 0
        If sKey = "Segment Length" Or sKey = "Set Segment Length" Then
        ElseIf sKey = "Start Distance" Or sKey = "Set Start Distance" Then
        End If

        Return iMin
    End Function

    ''' <summary>
    ''' Order after a delete: first make sure a row is active, then rebuild the segments, then
    ''' recheck the add button, which reads the active row.
    ''' </summary>
    Private Sub ugrSegments_AfterRowsDeleted(ByVal sender As Object, ByVal e As System.EventArgs) Handles ugrSegments.AfterRowsDeleted
        mRenumberSegmentsAfterDeleteRow()
        mCreateDynamicSegments()
        mEnableAddSegmentButton()

    End Sub

    ''' <summary>
    ''' Only the first row being deleted is examined. The grid's own prompt is turned off. With
    ''' mRowIsTheLastSegment returning True, the first branch cancels the delete. oResult is fixed
    ''' at No, so the second branch cancels too and the markers keep their reset values.
    ''' </summary>
    Private Sub ugrSegments_BeforeRowsDeleted(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.BeforeRowsDeletedEventArgs) Handles ugrSegments.BeforeRowsDeleted
        Dim oRow As UltraGridRow
        Dim oResult As DialogResult
        Dim iFeatureKey, iPartId As Integer
        Dim sMsg As String = String.Empty
        oRow = e.Rows(0)
        iFeatureKey = oRow.Cells("FeatureKey").Value
        iPartId = oRow.Cells("ShapePartId").Value

        Dim sFeature, sPart, sSegment As String
        sFeature = oRow.Cells("Feature").Text
        sPart = oRow.Cells("Part").Text
        sSegment = oRow.Cells("Segment").Text

        'First see if it is the last segment
        e.DisplayPromptMsg = False

        ' Assigning Nothing to an Integer stores 0.
        miFeatureKeyForDelete = Nothing
        miPartIdForDelete = -1
        miSegmentIdForDelete = Nothing
        If mRowIsTheLastSegment(oRow) Then
            e.Cancel = True
        Else
            oResult = DialogResult.No
            If oResult = DialogResult.No Then
                e.Cancel = True
            Else
                miFeatureKeyForDelete = iFeatureKey
                miPartIdForDelete = iPartId
                ' The segment text is converted to an Integer on assignment, so "3" becomes 3.
                miSegmentIdForDelete = sSegment
            End If
        End If
    End Sub

    ''' <summary>
    ''' Edits made while mUpdateFromCellChange runs are not handled a second time. For the checkbox
    ''' column, the new state is read from the cell's Text. When a box is cleared, the button stays
    ''' enabled only if some other row's Value is checked, so the edited row is skipped.
    ''' </summary>
    Private Sub ugrSegments_CellChange(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.CellEventArgs) Handles ugrSegments.CellChange
        If mbUpdateFromCellChangeIsRunning Then
            Return
        Else
            mUpdateFromCellChange(e.Cell)
            If e.Cell.Column.Key = "Rx to Segment" Then
                If Boolean.Parse(e.Cell.Text) Then
                    btnPrescribe.Enabled = True
                Else
                    btnPrescribe.Enabled = mAreAnyRowsCheckedToPrescribe(e.Cell.Row.Index)
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' Applies one edit. Text that is not numeric is ignored before the guard flag is set. The
    ''' value is clamped: anything above the max becomes max-1 when the max is positive, so max 70
    ''' and an entry of 80 give 69. Anything below the min becomes min+1, which is 1 with the min of
    ''' 0. The value is then copied to its twin column and the neighbour limits are narrowed.
    ''' </summary>
    Private Sub mUpdateFromCellChange(ByVal oCell As UltraWinGrid.UltraGridCell)
        Dim iMax, iMin As Integer
        Dim iTempMax As Integer
        Dim oEditor As UltraWinEditors.UltraControlContainerEditor
        Dim oSetCell As UltraWinGrid.UltraGridCell
        Dim oTrackBar As UltraWinEditors.UltraTrackBar
        Dim sMsg As String
        If Not IsNumeric(oCell.Text) Then Return
        mbUpdateFromCellChangeIsRunning = True
        ' oCell.Text is converted to the Integer parameter on the call.
        iMax = mGetMaxValue(oCell.Column.Key, oCell.Text, oCell.Row)
        iMin = mGetMinValue(oCell.Column.Key, oCell.Row)
        sMsg = String.Empty
        If CInt(oCell.Text) > iMax Then 'reset value to max
            If iMax > 0 Then
                oCell.Value = iMax - 1
            Else
                oCell.Value = iMax
            End If
        End If
        If CInt(oCell.Text) < iMin Then
            oCell.Value = iMin + 1
        End If
        Select Case oCell.Column.Key
            Case "Set Start Distance"
                ' Errors from reaching the track-bar editor are caught, and only their message is
                ' kept in sMsg.
                Try
                    oCell.Row.Cells("Start Distance").Value = CInt(oCell.Text) 'set actual to the set value(the actual trackbar is set from this value in the following methods).
                    oEditor = oCell.EditorComponent
                    oTrackBar = oEditor.EditingControl
                    iTempMax = oTrackBar.MaxValue

                    mAdjustMinMaxForStartOfSegmentChange(oCell)
                Catch ex As Exception
                    sMsg = ex.Message
                End Try

            Case "Set Segment Length"
                oCell.Row.Cells("Segment Length").Value = CInt(oCell.Text) 'set actual to the set value(the actual trackbar is set from this value in the following methods).
                mAdjustMinMaxForSegmentLengthChange(oCell)
            Case "Segment Length"
                ' A typed length outside the row's length track-bar range is shown in red and is
                ' not copied into the track bar. The guard is cleared before returning, so the
                ' next edit is still handled.
                oSetCell = oCell.Row.Cells("Set Segment Length")
                oEditor = oSetCell.EditorComponent
                oTrackBar = oEditor.EditingControl
                If CInt(oCell.Text) < oTrackBar.MinValue Or CInt(oCell.Text) > oTrackBar.MaxValue Then
                    oCell.Appearance.ForeColor = Color.Red
                    oCell.SelectedAppearance.ForeColor = Color.Red
                    oCell.Refresh()
                    mbUpdateFromCellChangeIsRunning = False
                    Return 'outside of the part or too long for start distance
                Else
                    ' An in-range value takes its colour back from the twin cell, which undoes an
                    ' earlier red mark.
                    oCell.Appearance.ForeColor = oSetCell.Appearance.ForeColor
                    oCell.SelectedAppearance.ForeColor = oSetCell.SelectedAppearance.ForeColor
                    oCell.Refresh()
                    oSetCell.Value = CInt(oCell.Text) 'set actual to the set value(the actual trackbar is set from this value in the following methods).
                    mAdjustMinMaxForSegmentLengthChange(oSetCell)
                End If
            Case "Start Distance"
                ' Same check as for lengths, made against the range of the start track bar.
                oSetCell = oCell.Row.Cells("Set Start Distance")
                oEditor = oSetCell.EditorComponent
                oTrackBar = oEditor.EditingControl
                If CInt(oCell.Text) < oTrackBar.MinValue Or CInt(oCell.Text) > oTrackBar.MaxValue Then
                    oCell.Appearance.ForeColor = Color.Red
                    oCell.SelectedAppearance.ForeColor = Color.Red
                    oCell.Refresh()
                    mbUpdateFromCellChangeIsRunning = False
                    Return 'outside of the part or too long for start distance
                Else
                    oCell.Appearance.ForeColor = oSetCell.Appearance.ForeColor
                    oCell.SelectedAppearance.ForeColor = oSetCell.SelectedAppearance.ForeColor
                    oCell.Refresh()
                    oSetCell.Value = CInt(oCell.Text) 'set actual to the set value(the actual trackbar is set from this value in the following methods).
                    mAdjustMinMaxForStartOfSegmentChange(oSetCell)
                End If
        End Select

        ' The dynamic segments are rebuilt while the guard is still set, so cell writes made by
        ' that rebuild are not treated as user edits.
        Try
            mCreateDynamicSegments()
        Catch ex As Exception
            sMsg = ex.Message

        End Try
        mbUpdateFromCellChangeIsRunning = False
        mEnableAddSegmentButton()
    End Sub

    ''' <summary>
    ''' Adds grid rows for one feature part. It looks for a supplied segment whose one-based
    ''' ShapePartId minus 1 equals iShapePartId and whose Segment equals iSegmentNumber. For
    ''' example, part index 0 matches entries with ShapePartId 1. With no match it adds one row of
    ''' length 0. With a match it copies that segment, plus each later segment of the same part, in
    ''' collection order.
    ''' </summary>
    Private Sub mAddRowToSegmentsTable(ByRef oSegments As DataTable, ByVal oFeature As Object, _
                                       ByVal iSegmentNumber As Integer, ByVal iShapePartId As Integer)
        Dim oDataRow As DataRow
        Dim oLineSegment As LineSegment = Nothing

        If Not IsNothing(moLineSegmentCollection) Then
            For Each lineSegmentLoop As LineSegment In moLineSegmentCollection
                If (lineSegmentLoop.ShapePartId - 1) = iShapePartId AndAlso _
                   lineSegmentLoop.Segment = iSegmentNumber Then
                    oLineSegment = lineSegmentLoop
                    Exit For
                End If
            Next
        End If

        oDataRow = oSegments.NewRow()
        oDataRow("Rx to Segment") = False
        ' oFeature is late bound. Its ColumnValues are read with the name and key column names
        ' held in the fields.
        oDataRow("Feature") = oFeature.ColumnValues(msNameColumn)
        oDataRow("FeatureKey") = oFeature.ColumnValues(msFeatureKeyColumn)

        If IsNothing(oLineSegment) Then

            oDataRow("Part") = (iShapePartId + 1).ToString

            oDataRow("Segment") = iSegmentNumber.ToString '1 based

            oDataRow("Start Distance") = 0

            oDataRow("Segment Length") = 0

            oDataRow("ShapePartId") = iShapePartId
            oSegments.Rows.Add(oDataRow)
        Else
            ' Loaded lengths must survive the next InitializeLayout pass, which would otherwise
            ' reset them to the full part length.
            mbSetSegmentLength = False
            oDataRow("Part") = oLineSegment.ShapePartId.ToString
            oDataRow("Segment") = oLineSegment.Segment.ToString
            oDataRow("Start Distance") = oLineSegment.StartDistance
            oDataRow("Segment Length") = oLineSegment.SegmentLength
            oDataRow("ShapePartId") = oLineSegment.ShapePartId - 1
            oSegments.Rows.Add(oDataRow)

            For Each lineSegmentLoop As LineSegment In moLineSegmentCollection
                If (lineSegmentLoop.ShapePartId - 1) = iShapePartId Then
                    If lineSegmentLoop.Segment > oLineSegment.Segment Then
                        oDataRow = oSegments.NewRow()
                        oDataRow("Rx to Segment") = False
                        oDataRow("Feature") = oFeature.ColumnValues(msNameColumn)
                        oDataRow("FeatureKey") = oFeature.ColumnValues(msFeatureKeyColumn)
                        oDataRow("Part") = lineSegmentLoop.ShapePartId.ToString
                        oDataRow("Segment") = lineSegmentLoop.Segment.ToString
                        oDataRow("Start Distance") = lineSegmentLoop.StartDistance
                        oDataRow("Segment Length") = lineSegmentLoop.SegmentLength
                        oDataRow("ShapePartId") = lineSegmentLoop.ShapePartId - 1
                        oSegments.Rows.Add(oDataRow)
                    End If
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Called after a length change in oCell's row. It raises the next row's start minimum to this
    ''' row's end; for example, start 20 plus length 30 gives a next start of at least 50. This
    ''' row's start maximum then becomes the next start minus the length, or the part length minus
    ''' the length when there is no next row. So part 100 with length 30 gives 70, and a next start
    ''' of 60 gives 30.
    ''' </summary>
    Private Sub mAdjustMinMaxForSegmentLengthChange(ByRef oCell As UltraWinGrid.UltraGridCell)
        Dim oEditor As UltraWinEditors.UltraControlContainerEditor
        Dim oTrackBar, oTrackBarContainer As UltraWinEditors.UltraTrackBar
        Dim iShapePartLength As Integer = CInt(Fix(mCurrentLinePartLength(oCell.Row)))
        Dim iStartDistance, iPrevStartDistance, iPrevSegmentLength, iSuccStartDistance As Integer
        iSuccStartDistance = 0
        Dim oNextGridRow, oPrevGridRow As UltraWinGrid.UltraGridRow
        Dim oSetCell As UltraWinGrid.UltraGridCell

        If oCell.Row.Index < ugrSegments.Rows.Count - 1 Then     'set start needs to know the next row's start "set start" to make sure their ranges do not over lap
            oNextGridRow = ugrSegments.Rows(oCell.Row.Index + 1)
            If CInt(oCell.Row.Cells("FeatureKey").Text) = CInt(oNextGridRow.Cells("FeatureKey").Text) Then
                If CInt(oCell.Row.Cells("ShapePartId").Text) = CInt(oNextGridRow.Cells("ShapePartId").Text) Then
                    oSetCell = oNextGridRow.Cells("Set Start Distance")
                    iSuccStartDistance = CInt(oSetCell.Text)
                    oEditor = oSetCell.EditorComponent
                    oTrackBar = oEditor.EditingControl
                    oTrackBarContainer = oEditor.RenderingControl
                    ' The editing control and the rendering control are separate track bars, so
                    ' each limit is set on both and the cell is refreshed. That keeps the drawn
                    ' bar and the bar being edited in agreement.
                    oTrackBar.MinValue = CInt(oCell.Row.Cells("Start Distance").Text) + CInt(oCell.Row.Cells("Segment Length").Text)
                    oTrackBarContainer.MinValue = oTrackBar.MinValue
                    oSetCell.Refresh()
                End If
            End If
        End If


        oSetCell = oCell.Row.Cells("Set Start Distance")
        iStartDistance = CInt(oSetCell.Text)
        oEditor = oSetCell.EditorComponent
        oTrackBar = oEditor.EditingControl
        oTrackBarContainer = oEditor.RenderingControl
        iPrevStartDistance = 0
        iPrevSegmentLength = 0

        ' Only segments after the first are kept past the previous row's end. The previous row is
        ' assumed to be in the same part because the sort keeps each part's rows together.
        If oCell.Row.Index > 0 And CInt(oCell.Row.Cells("Segment").Value) > 1 Then
            oPrevGridRow = ugrSegments.Rows(oCell.Row.Index - 1)
            iPrevStartDistance = CInt(oPrevGridRow.Cells("Start Distance").Text)
            iPrevSegmentLength = CInt(oPrevGridRow.Cells("Segment Length").Text)
            If oTrackBar.MinValue < iPrevStartDistance + iPrevSegmentLength Then
                oTrackBar.MinValue = iPrevStartDistance + iPrevSegmentLength
                oTrackBarContainer.MinValue = oTrackBar.MinValue

            End If
        End If
        ' A next start of 0 is treated the same as having no next segment, and the part length is
        ' used instead.
        If iSuccStartDistance > 0 Then
            oTrackBar.MaxValue = iSuccStartDistance - CInt(oCell.Row.Cells("Segment Length").Text)
        Else
            oTrackBar.MaxValue = iShapePartLength - CInt(oCell.Row.Cells("Segment Length").Text)
        End If
        oTrackBarContainer.MaxValue = oTrackBar.MaxValue
        oSetCell.Refresh()
    End Sub

    ''' <summary>
    ''' Called after a start change, with oCell's Text holding the new start. For example, a new
    ''' start of 50 with a previous row at start 10, length 30 caps that row's start at 50-30=20 and
    ''' its length at 50-10=40. It also raises the next row's start minimum and caps this row's
    ''' length.
    ''' </summary>
    Private Sub mAdjustMinMaxForStartOfSegmentChange(ByRef oCell As UltraWinGrid.UltraGridCell)
        Dim iShapePartLength As Integer = CInt(Fix(mCurrentLinePartLength(oCell.Row)))
        Dim iStartDistance As Integer
        Dim oEditor As UltraWinEditors.UltraControlContainerEditor
        Dim oTrackBar, oTrackBarContainer As UltraWinEditors.UltraTrackBar
        Dim oNextGridRow, oPrevGridRow As UltraWinGrid.UltraGridRow
        Dim oSetCell As UltraWinGrid.UltraGridCell
        ' The previous row is changed only when it shares this row's feature key and shape part
        ' id.
        If oCell.Row.Index > 0 Then     'prev start needs to know the new length to make sure their ranges do not over lap
            oPrevGridRow = ugrSegments.Rows(oCell.Row.Index - 1)
            If CInt(oCell.Row.Cells("FeatureKey").Text) = CInt(oPrevGridRow.Cells("FeatureKey").Text) Then
                If CInt(oCell.Row.Cells("ShapePartId").Text) = CInt(oPrevGridRow.Cells("ShapePartId").Text) Then
                    oSetCell = oPrevGridRow.Cells("Set Start Distance")
                    oEditor = oSetCell.EditorComponent
                    oTrackBar = oEditor.EditingControl
                    oTrackBarContainer = oEditor.RenderingControl
                    oTrackBar.MaxValue = CInt(oCell.Text) - CInt(oPrevGridRow.Cells("Segment Length").Text)
                    oTrackBarContainer.MaxValue = oTrackBar.MaxValue
                    oSetCell.Refresh()
                    oSetCell = oPrevGridRow.Cells("Set Segment Length")
                    oEditor = oSetCell.EditorComponent
                    oTrackBar = oEditor.EditingControl
                    oTrackBarContainer = oEditor.RenderingControl
                    oTrackBar.MaxValue = CInt(oCell.Text) - CInt(oPrevGridRow.Cells("Start Distance").Text)
                    oTrackBarContainer.MaxValue = oTrackBar.MaxValue
                    oSetCell.Refresh()
                End If
            End If
        End If
        iStartDistance = 0
        If oCell.Row.Index >= 0 And oCell.Row.Index < ugrSegments.Rows.Count - 1 Then   'set max push for successor start values
            oNextGridRow = ugrSegments.Rows(oCell.Row.Index + 1)
            If CInt(oCell.Row.Cells("FeatureKey").Text) = CInt(oNextGridRow.Cells("FeatureKey").Text) Then
                If CInt(oCell.Row.Cells("ShapePartId").Text) = CInt(oNextGridRow.Cells("ShapePartId").Text) Then
                    oSetCell = oNextGridRow.Cells("Set Start Distance")
                    iStartDistance = CInt(oSetCell.Text)
                    oEditor = oSetCell.EditorComponent
                    oTrackBar = oEditor.EditingControl
                    oTrackBarContainer = oEditor.RenderingControl
                    oTrackBar.MinValue = CInt(oCell.Row.Cells("Start Distance").Text) + CInt(oCell.Row.Cells("Segment Length").Text)
                    oTrackBarContainer.MinValue = oTrackBar.MinValue
                    oSetCell.Refresh()
                End If
            End If
        End If
        oSetCell = oCell.Row.Cells("Set Segment Length")
        oEditor = oSetCell.EditorComponent
        oTrackBar = oEditor.EditingControl
        oTrackBarContainer = oEditor.RenderingControl

        ' This is the next segment's start, or with no next segment the part length, minus this
        ' start. For example, a part of 100 and a start of 30 allow a length of up to 70.
        oTrackBar.MaxValue = If(iStartDistance > 0, iStartDistance, iShapePartLength) - CInt(oCell.Text)
        oTrackBarContainer.MaxValue = oTrackBar.MaxValue
        oSetCell.Refresh()
    End Sub

    ''' <summary>
    ''' Reports whether any top-level row other than the skipped index has its prescribe box
    ''' checked. It stops at the first one found.
    ''' </summary>
    Private Function mAreAnyRowsCheckedToPrescribe(ByVal iRowToSkip As Integer) As Boolean
        Dim bRet As Boolean = False
        Dim oGridRow As UltraWinGrid.UltraGridRow
        For Each oGridRow In ugrSegments.Rows
            If oGridRow.Index <> iRowToSkip Then
                If CBool(oGridRow.Cells("Rx to Segment").Value) Then
                    bRet = True
                    Exit For
                End If
            End If
        Next

        Return bRet
    End Function

    ''' <summary>
    ''' Enables the add button only when the active row's part has more than 1 unit free after its
    ''' last segment in grid order. For example, part 100 with a last segment at 60+39 leaves 1, so
    ''' the button is disabled; 60+38 leaves 2, so it is enabled. With no active row the button is
    ''' disabled.
    ''' </summary>
    Private Sub mEnableAddSegmentButton()
        Dim bEnable As Boolean = False
        Dim oActiveGridRow, oSegmentGridRow As UltraWinGrid.UltraGridRow
        Dim iStartDistance, iSegmentLength, iShapePartLength As Integer
        oActiveGridRow = ugrSegments.ActiveRow
        iStartDistance = 0
        iSegmentLength = 0
        iShapePartLength = 0
        If Not IsNothing(oActiveGridRow) Then
            For Each oSegmentGridRow In ugrSegments.Rows
                If CInt(oSegmentGridRow.Cells("FeatureKey").Value) = CInt(oActiveGridRow.Cells("FeatureKey").Value) Then
                    If CInt(oSegmentGridRow.Cells("ShapePartId").Value) = CInt(oActiveGridRow.Cells("ShapePartId").Value) Then
                        iStartDistance = CInt(oSegmentGridRow.Cells("Start Distance").Text)
                        iSegmentLength = CInt(oSegmentGridRow.Cells("Segment Length").Text)

                    End If
                End If
            Next

            iShapePartLength = CInt(Fix(mCurrentLinePartLength(oActiveGridRow)))
            If iShapePartLength - (iStartDistance + iSegmentLength) > 1 Then
                bEnable = True
            End If
        End If
        btnAddRow.Enabled = bEnable
    End Sub

    Private Function mConstructSegmentShape(ByVal oRow As UltraWinGrid.UltraGridRow) As Object
    End Function

    Private Sub mCreateDynamicSegments()

    End Sub

    ''' <summary>
    ''' Runs when the grid binds. It hides the key columns, allows a single selected row and turns
    ''' off the add-new row, so new segments come only from the add button. The two track-bar
    ''' columns are added only when missing, because this event can run again for the same band.
    ''' </summary>
    Private Sub ugrSegments_InitializeLayout(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinGrid.InitializeLayoutEventArgs) Handles ugrSegments.InitializeLayout
        e.Layout.ScrollStyle = UltraWinGrid.ScrollStyle.Immediate
        e.Layout.Bands(0).Columns("ShapePartId").Hidden = True
        e.Layout.Bands(0).Columns("FeatureKey").Hidden = True
        e.Layout.Bands(0).Override.SelectTypeRow = UltraWinGrid.SelectType.Single


        e.Layout.Override.RowSelectorNumberStyle = UltraWinGrid.RowSelectorNumberStyle.ListIndex
        e.Layout.Override.RowEditTemplateUIType = Infragistics.Win.UltraWinGrid.RowEditTemplateUIType.None
        e.Layout.Bands(0).Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.No
        Dim oBand As UltraWinGrid.UltraGridBand
        Dim oCell As UltraGridCell
        Dim oRow As UltraWinGrid.UltraGridRow
        oBand = e.Layout.Bands(0)
        oBand.Columns("Rx to Segment").CellActivation = Infragistics.Win.UltraWinGrid.Activation.AllowEdit
        oBand.Columns("Rx to Segment").Style = Infragistics.Win.UltraWinGrid.ColumnStyle.CheckBox
        oBand.Columns("Rx to Segment").AutoSizeMode = UltraWinGrid.ColumnAutoSizeMode.AllRowsInBand
        oBand.Columns("Feature").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        oBand.Columns("Feature").AutoSizeMode = UltraWinGrid.ColumnAutoSizeMode.AllRowsInBand
        oBand.Columns("Part").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        oBand.Columns("Part").AutoSizeMode = UltraWinGrid.ColumnAutoSizeMode.AllRowsInBand
        oBand.Columns("Segment").CellActivation = Infragistics.Win.UltraWinGrid.Activation.NoEdit
        oBand.Columns("Segment").AutoSizeMode = UltraWinGrid.ColumnAutoSizeMode.AllRowsInBand

        If oBand.Columns.IndexOf("Set Start Distance") = -1 Then
            ' Insert positions are indexes into the band's columns as built by
            ' mCreateShapePartDataset. They place each track-bar column ahead of the number column
            ' it mirrors.
            oBand.Columns.Insert(6, "Set Start Distance")
            oBand.Columns("Set Start Distance").DataType = GetType(System.Int32)
            oBand.Columns("Set Start Distance").Editor = New Infragistics.Win.TrackBarEditor()
            CType(oBand.Columns("Set Start Distance").Editor, Infragistics.Win.TrackBarEditor).TrackClickAction = Infragistics.Win.UltraWinEditors.TrackClickAction.SnapToThumb
            oBand.Columns("Set Start Distance").MinValue = 0
            oBand.Columns("Start Distance").MinValue = 0
        End If


        oBand.Columns("Start Distance").MaxWidth = 100
        oBand.Columns("Start Distance").CellActivation = Infragistics.Win.UltraWinGrid.Activation.AllowEdit
        oBand.Columns("Set Start Distance").MaxWidth = 500

        If oBand.Columns.IndexOf("Set Segment Length") = -1 Then
            oBand.Columns.Insert(8, "Set Segment Length")
            oBand.Columns("Set Segment Length").DataType = GetType(System.Int32)
            oBand.Columns("Set Segment Length").Editor = New Infragistics.Win.TrackBarEditor()
            CType(oBand.Columns("Set Segment Length").Editor, Infragistics.Win.TrackBarEditor).TrackClickAction = Infragistics.Win.UltraWinEditors.TrackClickAction.SnapToThumb
            oBand.Columns("Set Segment Length").MinValue = 0
            oBand.Columns("Segment Length").MinValue = 0
        End If


        oBand.Columns("ShapePartId").Hidden = True

        oBand.Columns("Segment Length").MaxWidth = 100
        ' This overrides the 0 set when the column was added, so a length must be at least 1.
        oBand.Columns("Segment Length").MinValue = 1
        oBand.Columns("Segment Length").CellActivation = Infragistics.Win.UltraWinGrid.Activation.AllowEdit
        oBand.Columns("Set Segment Length").MaxWidth = 500

        oBand.PerformAutoResizeColumns(False, Infragistics.Win.UltraWinGrid.PerformAutoSizeType.VisibleRows)
        Dim iPartLength As Integer

        oBand = Nothing
        ' Each row gets its own editors, so ranges can differ per row. Start bars span 0 to the
        ' part length and length bars span 1 to the part length. While mbSetSegmentLength is True,
        ' the length is set to the whole part (100) and the start bar is pinned to 0..0.
        For Each oRow In ugrSegments.DisplayLayout.Bands(0).GetRowEnumerator(Infragistics.Win.UltraWinGrid.GridRowType.DataRow)
            iPartLength = CInt(Fix(mCurrentLinePartLength(oRow)))
            oCell = oRow.Cells("Set Start Distance")
            mSetupTrackBarForCell(oCell, 0, iPartLength)
            oCell = oRow.Cells("Set Segment Length")
            mSetupTrackBarForCell(oCell, 1, iPartLength)
            If mbSetSegmentLength Then
                oCell = oRow.Cells("Segment Length")
                oCell.Value = iPartLength
                oCell = oRow.Cells("Set Start Distance")
                mSetupTrackBarForCell(oCell, 0, 0)
            End If
        Next
        ' Clearing the flag after one pass lets later layouts keep the values users have set.
        If mbSetSegmentLength Then mbSetSegmentLength = False

    End Sub

    ''' <summary>
    ''' Gives one cell a new control-container editor with separate editing and rendering track bars
    ''' that share the same min and max, both bound through their "Value" property. Any editor the
    ''' cell already had is replaced. Owner appearance is not applied to either bar. A single click
    ''' enters edit mode and also moves the thumb.
    ''' </summary>
    Private Sub mSetupTrackBarForCell(ByRef oCell As UltraWinGrid.UltraGridCell, ByVal iMin As Integer, ByVal iMax As Integer)
        Dim oTrackBar, oTrackBarContainer As UltraWinEditors.UltraTrackBar
        oTrackBar = New UltraWinEditors.UltraTrackBar
        oTrackBarContainer = New UltraWinEditors.UltraTrackBar
        Dim oControlContainerEditor As UltraWinEditors.UltraControlContainerEditor = New UltraWinEditors.UltraControlContainerEditor()
        With oTrackBar
            .MinValue = iMin
            .MaxValue = iMax
        End With
        With oTrackBarContainer
            .MinValue = iMin
            .MaxValue = iMax
        End With

        ' Using the "Editor" and "EditorComponent" properties, set up the CellEditor for a specific cell
        ' Assign the editor to an existing cell
        With oControlContainerEditor
            ' Specify the editing and rendering controls
            .EditingControl = oTrackBar
            .RenderingControl = oTrackBarContainer
            .ApplyOwnerAppearanceToEditingControl = False
            .ApplyOwnerAppearanceToRenderingControl = False
            .EditingControlPropertyName = "Value"
            .RenderingControlPropertyName = "Value"
            .EnterEditModeMouseBehavior = UltraWinEditors.EnterEditModeMouseBehavior.EnterEditModeAndClick

        End With
        ' Assign the editor component to the cell
        oCell.EditorComponent = oControlContainerEditor
    End Sub

    ''' <summary>
    ''' Toggling reverse only rebuilds the dynamic segments. Grid values are left as they are.
    ''' </summary>
    Private Sub chkReverse_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkReverse.CheckedChanged
        mCreateDynamicSegments()
    End Sub

    ' **************************Button Clicks ********************************
    Private Sub btnAddRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddRow.Click
        ' Appends a segment after the last row of the active row's part. For example, with part
        ' 100 and a last segment at start 20, length 30, the new row starts at 50 with length 50,
        ' and the old row's two bars are capped at 50. If the last segment already reaches the
        ' part end, the new start repeats the old start and the length is 0 or less. If no row
        ' matches, the values stay 0.
        Dim oLineSegmentDs As DataSet = ugrSegments.DataSource
        Dim oSegment As UltraWinGrid.UltraGridRow
        Dim oSegmentTable As DataTable = oLineSegmentDs.Tables("Segments")
        Dim oRow As DataRow = oSegmentTable.NewRow
        Dim iStartDistance, iSegmentLength, iPartLength, iTotalDistance, iSequence As Integer
        Dim iNewStartDistance, iNewPartLength As Integer
        Dim oBand As UltraWinGrid.UltraGridBand
        Dim oCell As UltraWinGrid.UltraGridCell
        Dim oEditor As UltraWinEditors.UltraControlContainerEditor
        Dim oTrackBar As UltraWinEditors.UltraTrackBar
        Dim sFeature As String = String.Empty

        Dim iUsedDistance As Integer = 0
        oSegment = ugrSegments.ActiveRow
        Dim iFeatureKey As Integer = oSegment.Cells("FeatureKey").Value
        Dim iPartId As Integer = oSegment.Cells("ShapePartId").Value

        oSegment = mGetLastSegmentRow(iFeatureKey, iPartId, iUsedDistance)
        If Not IsNothing(oSegment) Then
            sFeature = oSegment.Cells("Feature").Text
            iSequence = CInt(oSegment.Cells("Segment").Value) + 1
            iPartLength = CInt(Fix(mCurrentLinePartLength(oSegment)))
            iStartDistance = CInt(oSegment.Cells("Start Distance").Text)
            iSegmentLength = CInt(oSegment.Cells("Segment Length").Text)
            ' The new start is the previous segment's end, unless that end is already at or past
            ' the part length.
            If iStartDistance + iSegmentLength < iPartLength Then
                iNewStartDistance = iStartDistance + iSegmentLength
            Else
                iNewStartDistance = iStartDistance
            End If
            iTotalDistance = iPartLength - iStartDistance - iSegmentLength
            oCell = oSegment.Cells("Set Start Distance")
            oEditor = oCell.EditorComponent
            oTrackBar = oEditor.EditingControl
            oTrackBar.MaxValue = iTotalDistance
            oCell = oSegment.Cells("Set Segment Length")
            oEditor = oCell.EditorComponent
            oTrackBar = oEditor.EditingControl
            oTrackBar.MaxValue = iTotalDistance
        End If

        oRow.Item("Rx to Segment") = False
        oRow.Item("Start Distance") = iNewStartDistance
        oRow.Item("Segment Length") = iTotalDistance
        oRow.Item("Feature") = sFeature
        oRow.Item("FeatureKey") = iFeatureKey
        oRow.Item("ShapePartId") = iPartId
        oRow.Item("Part") = (iPartId + 1).ToString
        oRow.Item("Segment") = iSequence.ToString

        oSegmentTable.Rows.Add(oRow)

        ' Accepting changes keeps the added row from counting as a pending insert in the
        ' DataTable.
        oSegmentTable.AcceptChanges()

        oBand = ugrSegments.DisplayLayout.Bands(0)

        ' Before RefreshSortPosition runs, the new row is still the last grid row. With the
        ' example numbers, its start bar gets 50..50 and its length bar gets 1..50.
        oSegment = ugrSegments.Rows(ugrSegments.Rows.Count - 1)
        oSegment.Cells("Set Start Distance").Value = iNewStartDistance
        oSegment.Cells("Set Segment Length").Value = iTotalDistance
        iNewPartLength = CInt(Fix(mCurrentLinePartLength(oSegment)))
        iPartLength = iNewPartLength - iTotalDistance
        oCell = oSegment.Cells("Set Start Distance")
        mSetupTrackBarForCell(oCell, iNewStartDistance, iPartLength)
        oCell = oSegment.Cells("Set Segment Length")
        mSetupTrackBarForCell(oCell, 1, iTotalDistance)
        ' The row moves into its sorted place before being activated, so the neighbour checks that
        ' follow see the correct rows around it.
        oSegment.RefreshSortPosition()

        oSegment.Activate()

        oCell = oSegment.Cells("Set Start Distance")
        mAdjustMinMaxForStartOfSegmentChange(oCell)

        oCell = oSegment.Cells("Set Segment Length")
        mAdjustMinMaxForSegmentLengthChange(oCell)

        mCreateDynamicSegments()
        mEnableAddSegmentButton()

    End Sub

    Private Sub mFlashShapeOfActiveRow()

    End Sub

    ''' <summary>
    ''' Walks rows in grid order and returns the last row of the given feature and part, or Nothing
    ''' when none matches. It stops at the first non-matching row after a match, which relies on the
    ''' sort keeping each part's rows together. For each matching row, its start plus its length is
    ''' added to iDistanceUsed; rows (0,30) and (30,40) add 100.
    ''' </summary>
    Private Function mGetLastSegmentRow(ByVal iFeatureKey As Integer, ByVal iPartId As Integer, ByRef iDistanceUsed As Integer) As UltraWinGrid.UltraGridRow
        Dim oRet As UltraWinGrid.UltraGridRow = Nothing

        Dim oBand As UltraWinGrid.UltraGridBand = ugrSegments.DisplayLayout.Bands(0)
        Dim oRow As UltraWinGrid.UltraGridRow
        For Each oRow In oBand.GetRowEnumerator(Infragistics.Win.UltraWinGrid.GridRowType.DataRow)
            If CInt(oRow.Cells("FeatureKey").Value) = iFeatureKey And CInt(oRow.Cells("ShapePartId").Value) = iPartId Then
                iDistanceUsed = iDistanceUsed + CInt(oRow.Cells("Segment Length").Value) + CInt(oRow.Cells("Start Distance").Value)
                oRet = oRow
            ElseIf Not IsNothing(oRet) Then
                Exit For
            End If
        Next
        Return oRet
    End Function


    ''' <summary>
    ''' Returns 100 for every row. Every maximum, track-bar range and add-button check takes its
    ''' part length from this value.
    ''' </summary>
    Private Function mCurrentLinePartLength(ByVal oGridRow As UltraWinGrid.UltraGridRow) As Double
        Dim dLength As Double
        Dim iKey As Integer = CInt(oGridRow.Cells("FeatureKey").Value)
        Dim iShapePartId As Integer = CInt(oGridRow.Cells("ShapePartId").Value)
        dLength = 100
        Return dLength
    End Function

    ''' <summary>
    ''' Closing this way reports Cancel to the caller.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnPrescribe_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrescribe.Click
    End Sub

    Private Sub btnClearSegments_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearSegments.Click
    End Sub
#End Region

#Region "Change Map"
    Private Sub utmMapTools_ToolClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs) Handles utmMapTools.ToolClick
        Dim sTool As String

        sTool = e.Tool.Key
    End Sub

    Private Sub mZoomToExtentOfPart()
    End Sub

#End Region


#Region "Finish and save"
    ''' <summary>
    ''' Clears the supplied segment collection and returns Yes. The collection must already exist,
    ''' and the Shown handler shows this button only when it does.
    ''' </summary>
    Private Sub ubtnSaveSegmentation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ubtnSaveSegmentation.Click
        Dim iMax As Integer = 0
        Dim iMin As Integer = 0
        Dim sMsg As String = String.Empty
        Dim oLineSegment As LineSegment = Nothing

        If chkReverse.Checked Then
            iMin = 1
        End If

        moLineSegmentCollection.Clear()

        Dim oRow As UltraGridRow
        For Each oRow In ugrSegments.Rows
        Next

        Me.DialogResult = Windows.Forms.DialogResult.Yes
        Me.Close()

    End Sub

#End Region

#End Region

#Region " Show cell editor "

    ''' <summary>
    ''' Builds and binds the grid once the form is shown. The save button is shown only when
    ''' segments were supplied. Prescribe starts disabled until a row's box is checked.
    ''' </summary>
    Private Sub frmDynamicSegmentationWiz_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        mSetupGrid()
        If IsNothing(moLineSegmentCollection) Then
            ubtnSaveSegmentation.Visible = False
        Else
            ubtnSaveSegmentation.Visible = True
        End If

        mCreateDynamicSegments()
        btnPrescribe.Enabled = False
    End Sub

#End Region

End Class
End Namespace
