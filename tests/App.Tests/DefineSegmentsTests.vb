Imports System.Reflection
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.UltraWinGrid
Imports TrackBar
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Each test gets a new instance of this class, so each test works on its own freshly shown wizard
''' form, which Dispose then tears down. The assembly attribute above turns off parallel test runs,
''' so two tests never drive forms at the same time.
''' </summary>
Public Class DefineSegmentsTests
    Implements IDisposable

    Private ReadOnly moForm As New frmDynamicSegmentationWiz
    Private ReadOnly moGrid As UltraGrid

    ''' <summary>
    ''' The form is shown and pending messages are pumped with DoEvents before the grid is looked
    ''' up, so its load and layout work has run.
    ''' </summary>
    Public Sub New()
        moForm.Show()
        Application.DoEvents()
        moGrid = mFind(Of UltraGrid)("ugrSegments")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        moForm.Dispose()
    End Sub

    ''' <summary>
    ''' Searches the whole control tree by name and takes the first match. A missing name fails at
    ''' the (0) index, and a control of another type fails the cast.
    ''' </summary>
    Private Function mFind(Of T As Control)(ByVal sName As String) As T
        Return DirectCast(moForm.Controls.Find(sName, True)(0), T)
    End Function

    Private Function mCell(ByVal iRow As Integer, ByVal sColumn As String) As UltraGridCell
        Return moGrid.Rows(iRow).Cells(sColumn)
    End Function

    Private Function mTrackBar(ByVal iRow As Integer, ByVal sColumn As String) As UltraTrackBar
        ' The trackbar is reached through the cell's editor component, which must be an
        ' UltraControlContainerEditor whose editing control is the trackbar.
        Return DirectCast(DirectCast(mCell(iRow, sColumn).EditorComponent, UltraControlContainerEditor).EditingControl, UltraTrackBar)
    End Function

    Private Function mBox(ByVal iRow As Integer, ByVal sColumn As String) As TextBox
        ' Matches the grid's child TextBox whose Tag is this very cell object, compared by
        ' reference. Single throws if no box, or more than one, is tagged with the cell.
        Return moGrid.Controls.OfType(Of TextBox)().Single(Function(t) t.Tag Is mCell(iRow, sColumn))
    End Function

    ' A user's drag of a cell's trackbar: the thumb moves, then the trackbar raises Scroll.
    Private Sub mDrag(ByVal iRow As Integer, ByVal sColumn As String, ByVal iValue As Integer)
        Dim oTrackBar As System.Windows.Forms.TrackBar = mTrackBar(iRow, sColumn)
        ' Setting Value does not raise Scroll by itself, so the protected OnScroll is then invoked
        ' by reflection. This makes the form's Scroll handler run as it would after a real drag.
        oTrackBar.Value = iValue
        GetType(System.Windows.Forms.TrackBar).GetMethod("OnScroll", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(oTrackBar, {EventArgs.Empty})
    End Sub

    ' A user's typing in a cell's edit box; the cell is left when bLeave is set.
    Private Sub mType(ByVal iRow As Integer, ByVal sColumn As String, ByVal sText As String, Optional ByVal bLeave As Boolean = False)
        Dim oBox As TextBox = mBox(iRow, sColumn)
        ' Leaving the cell is done by focusing the same row's Start Distance box, so bLeave has no
        ' effect when sColumn is already "Start Distance".
        oBox.Focus()
        oBox.Text = sText
        If bLeave Then mBox(iRow, "Start Distance").Focus()
    End Sub

    Private Sub mAssertBounds(ByVal iMin As Integer, ByVal iMax As Integer, ByVal iRow As Integer, ByVal sColumn As String)
        Assert.Equal(iMin, mTrackBar(iRow, sColumn).MinValue)
        Assert.Equal(iMax, mTrackBar(iRow, sColumn).MaxValue)
    End Sub

    <Fact>
    Public Sub SegmentLengthTrackBarSetsTheLengthAndEnablesAddSegment()
        Dim oKeys As String() = moGrid.DisplayLayout.Bands(0).Columns.Select(Function(c) c.Key).ToArray()
        ' Each trackbar column must sit directly before the column it sets: the index of "Set X"
        ' equals the index of "X" minus 1.
        Assert.Equal(Array.IndexOf(oKeys, "Start Distance") - 1, Array.IndexOf(oKeys, "Set Start Distance"))
        Assert.Equal(Array.IndexOf(oKeys, "Segment Length") - 1, Array.IndexOf(oKeys, "Set Segment Length"))
        Assert.Equal(1, moGrid.Rows.Count)
        Assert.Equal("Feature 1|1|1|0|100", String.Join("|", {"Feature", "Part", "Segment", "Start Distance", "Segment Length"}.Select(Function(k) mCell(0, k).Text)))
        Assert.False(mFind(Of Button)("btnAddRow").Enabled)
        Assert.False(mFind(Of Button)("btnPrescribe").Enabled)
        Assert.False(mFind(Of Button)("ubtnSaveSegmentation").Visible)

        ' Length 60 out of 100 leaves 40, so the start trackbar's range becomes 0 to 40.
        mDrag(0, "Set Segment Length", 60)

        Assert.Equal(60, mCell(0, "Segment Length").Value)
        mAssertBounds(0, 40, 0, "Set Start Distance")
        Assert.True(mFind(Of Button)("btnAddRow").Enabled)
    End Sub

    <Fact>
    Public Sub AddSegmentFillsTheRestOfThePart()
        mDrag(0, "Set Segment Length", 60)

        mFind(Of Button)("btnAddRow").PerformClick()

        Assert.Equal(2, moGrid.Rows.Count)
        Assert.Same(moGrid.Rows(1), moGrid.ActiveRow)
        ' The new segment starts where the first one ends, at 60, and takes the remaining 40. The
        ' part is then full, so row 0's start range collapses to 0 to 0.
        Assert.Equal("2|60|40", String.Join("|", {"Segment", "Start Distance", "Segment Length"}.Select(Function(k) mCell(1, k).Text)))
        mAssertBounds(0, 0, 0, "Set Start Distance")
        Assert.Equal(60, mTrackBar(0, "Set Segment Length").MaxValue)
        Assert.False(mFind(Of Button)("btnAddRow").Enabled)
    End Sub

    <Fact>
    Public Sub TypedSegmentLengthIsCheckedAgainstTheBounds()
        ' A length of 0 is rejected: the box turns red, and the trackbar and cell keep 100.
        mType(0, "Segment Length", "0", True)
        Assert.Equal(Color.Red, mBox(0, "Segment Length").ForeColor)
        Assert.Equal(100, mTrackBar(0, "Set Segment Length").Value)
        Assert.Equal(100, mCell(0, "Segment Length").Value)

        mType(0, "Segment Length", "40", True)
        Assert.Equal(40, mTrackBar(0, "Set Segment Length").Value)
        ' A length of 40 leaves room for the start to move up to 100 - 40 = 60.
        mAssertBounds(0, 60, 0, "Set Start Distance")
        Assert.Equal(40, mCell(0, "Segment Length").Value)

        mType(0, "Segment Length", "120", True)
        ' An over-long 120 ends up as 99 in the cell.
        Assert.Equal(99, mCell(0, "Segment Length").Value)
    End Sub

    <Fact>
    Public Sub StartTrackBarAndTypedStartSetTheStart()
        mDrag(0, "Set Segment Length", 60)

        mDrag(0, "Set Start Distance", 30)
        Assert.Equal(30, mCell(0, "Start Distance").Value)
        ' A start of 30 allows a length of at most 100 - 30 = 70.
        Assert.Equal(70, mTrackBar(0, "Set Segment Length").MaxValue)

        mType(0, "Start Distance", "50", True)
        ' The typed 50 is past the start bound of 40, and the start ends at 39. The length bound
        ' then follows as 100 - 39 = 61.
        Assert.Equal(39, mCell(0, "Start Distance").Value)
        Assert.Equal(39, mTrackBar(0, "Set Start Distance").Value)
        Assert.Equal(61, mTrackBar(0, "Set Segment Length").MaxValue)

        mDrag(0, "Set Segment Length", 30)
        mFind(Of Button)("btnAddRow").PerformClick()
        mDrag(0, "Set Start Distance", 20)
        ' Once a second segment exists, the expected bound is 49 rather than 100 - 20 = 80.
        Assert.Equal(49, mTrackBar(0, "Set Segment Length").MaxValue)
    End Sub

    <Fact>
    Public Sub RxToSegmentEnablesPrescribe()
        Dim oBox As CheckBox = moGrid.Controls.OfType(Of CheckBox)().Single(Function(c) c.Tag Is mCell(0, "Rx to Segment"))

        oBox.Checked = True
        Assert.True(mFind(Of Button)("btnPrescribe").Enabled)

        oBox.Checked = False
        Assert.False(mFind(Of Button)("btnPrescribe").Enabled)
    End Sub

    <Fact>
    Public Sub DeleteIsRefused()
        mBox(0, "Feature").Focus()
        ' Calls the grid's protected ProcessCmdKey with an empty Message, as if Delete were
        ' pressed while the Feature box has focus. Both the grid rows and the bound DataSet table
        ' are then checked.
        GetType(UltraGrid).GetMethod("ProcessCmdKey", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(moGrid, {New Message(), Keys.Delete})

        Assert.Equal(1, moGrid.Rows.Count)
        Assert.Equal(1, DirectCast(moGrid.DataSource, DataSet).Tables(0).Rows.Count)
    End Sub

    <Fact>
    Public Sub CloseCancels()
        mFind(Of Button)("btnClose").PerformClick()

        Assert.Equal(DialogResult.Cancel, moForm.DialogResult)
        Assert.False(moForm.Visible)
    End Sub

    <Fact>
    Public Sub LineSegmentCollectionFindsItemsByKey()
        Dim oSegments As New LineSegmentCollection
        Dim oSegment As New LineSegment With {.FeaturePartSegmentKey = "999-0-1"}
        oSegments.Add(oSegment)

        Assert.Same(oSegment, oSegments("999-0-1"))
        ' A second item with the same key is refused with ArgumentException.
        Assert.Throws(Of ArgumentException)(Sub() oSegments.Add(New LineSegment With {.FeaturePartSegmentKey = "999-0-1"}))
    End Sub
End Class
