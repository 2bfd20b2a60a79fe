Namespace TrackBar
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDynamicSegmentationWiz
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
        Me.components = New System.ComponentModel.Container
        Dim Appearance1 As Infragistics.Win.Appearance
        Dim Appearance2 As Infragistics.Win.Appearance
        Dim Appearance3 As Infragistics.Win.Appearance
        Dim Appearance4 As Infragistics.Win.Appearance
        Dim Appearance5 As Infragistics.Win.Appearance
        Dim Appearance6 As Infragistics.Win.Appearance
        Dim Appearance7 As Infragistics.Win.Appearance
        Dim ButtonTool1 As Infragistics.Win.UltraWinToolbars.ButtonTool
        Dim ButtonTool2 As Infragistics.Win.UltraWinToolbars.ButtonTool
        Dim ButtonTool3 As Infragistics.Win.UltraWinToolbars.ButtonTool
        Dim ButtonTool4 As Infragistics.Win.UltraWinToolbars.ButtonTool
        Dim ButtonTool5 As Infragistics.Win.UltraWinToolbars.ButtonTool
        Dim ButtonTool6 As Infragistics.Win.UltraWinToolbars.ButtonTool
        Dim oOptionSet As Infragistics.Win.UltraWinToolbars.OptionSet
        Dim resources As System.ComponentModel.ComponentResourceManager
        Dim StateButtonTool1 As Infragistics.Win.UltraWinToolbars.StateButtonTool
        Dim StateButtonTool2 As Infragistics.Win.UltraWinToolbars.StateButtonTool
        Dim StateButtonTool3 As Infragistics.Win.UltraWinToolbars.StateButtonTool
        Dim StateButtonTool4 As Infragistics.Win.UltraWinToolbars.StateButtonTool
        Dim StateButtonTool5 As Infragistics.Win.UltraWinToolbars.StateButtonTool
        Dim StateButtonTool6 As Infragistics.Win.UltraWinToolbars.StateButtonTool
        Dim StateButtonTool7 As Infragistics.Win.UltraWinToolbars.StateButtonTool
        Dim StateButtonTool8 As Infragistics.Win.UltraWinToolbars.StateButtonTool
        Dim UltraGridBand1 As Infragistics.Win.UltraWinGrid.UltraGridBand = New Infragistics.Win.UltraWinGrid.UltraGridBand("", -1)
        Dim UltraTab1 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        Dim UltraTab2 As Infragistics.Win.UltraWinTabControl.UltraTab = New Infragistics.Win.UltraWinTabControl.UltraTab
        oOptionSet = New Infragistics.Win.UltraWinToolbars.OptionSet("MapToolsSet")
        Dim UltraToolbar1 As Infragistics.Win.UltraWinToolbars.UltraToolbar = New Infragistics.Win.UltraWinToolbars.UltraToolbar("utbMapTools")
        StateButtonTool7 = New Infragistics.Win.UltraWinToolbars.StateButtonTool("IDSetStartPoint", "MapToolsSet")
        StateButtonTool1 = New Infragistics.Win.UltraWinToolbars.StateButtonTool("IDZoomIn", "MapToolsSet")
        StateButtonTool2 = New Infragistics.Win.UltraWinToolbars.StateButtonTool("IDZoomOut", "MapToolsSet")
        StateButtonTool5 = New Infragistics.Win.UltraWinToolbars.StateButtonTool("IDPan", "MapToolsSet")
        ButtonTool1 = New Infragistics.Win.UltraWinToolbars.ButtonTool("IDFlash")
        ButtonTool2 = New Infragistics.Win.UltraWinToolbars.ButtonTool("IDZoomToFullExtent")
        ButtonTool3 = New Infragistics.Win.UltraWinToolbars.ButtonTool("IDZoomToExtentOfPart")
        StateButtonTool3 = New Infragistics.Win.UltraWinToolbars.StateButtonTool("IDZoomIn", "MapToolsSet")
        Appearance1 = New Infragistics.Win.Appearance
        StateButtonTool4 = New Infragistics.Win.UltraWinToolbars.StateButtonTool("IDZoomOut", "MapToolsSet")
        Appearance2 = New Infragistics.Win.Appearance
        ButtonTool4 = New Infragistics.Win.UltraWinToolbars.ButtonTool("IDFlash")
        Appearance3 = New Infragistics.Win.Appearance
        StateButtonTool6 = New Infragistics.Win.UltraWinToolbars.StateButtonTool("IDPan", "MapToolsSet")
        Appearance4 = New Infragistics.Win.Appearance
        StateButtonTool8 = New Infragistics.Win.UltraWinToolbars.StateButtonTool("IDSetStartPoint", "MapToolsSet")
        Appearance5 = New Infragistics.Win.Appearance
        ButtonTool5 = New Infragistics.Win.UltraWinToolbars.ButtonTool("IDZoomToFullExtent")
        Appearance6 = New Infragistics.Win.Appearance
        ButtonTool6 = New Infragistics.Win.UltraWinToolbars.ButtonTool("IDZoomToExtentOfPart")
        Appearance7 = New Infragistics.Win.Appearance
        resources = New System.ComponentModel.ComponentResourceManager(GetType(frmDynamicSegmentationWiz))
        Me.UltraTabPageControl1 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.upnlMap = New Infragistics.Win.Misc.UltraPanel
        Me.spltBottom = New Infragistics.Win.Misc.UltraSplitter
        Me.upnlAddSegment = New Infragistics.Win.Misc.UltraPanel
        Me.ugrSegments = New Infragistics.Win.UltraWinGrid.UltraGrid
        Me.upnlBottom = New Infragistics.Win.Misc.UltraPanel
        Me.ubtnSaveSegmentation = New Infragistics.Win.Misc.UltraButton
        Me.btnClearSegments = New Infragistics.Win.Misc.UltraButton
        Me.chkReverse = New Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Me.btnClose = New Infragistics.Win.Misc.UltraButton
        Me.btnPrescribe = New Infragistics.Win.Misc.UltraButton
        Me.btnAddRow = New Infragistics.Win.Misc.UltraButton
        Me.UltraTabPageControl2 = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Me.utcWizard = New Infragistics.Win.UltraWinTabControl.UltraTabControl
        Me.UltraTabSharedControlsPage1 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
        Me.utmMapTools = New Infragistics.Win.UltraWinToolbars.UltraToolbarsManager(Me.components)
        Me._frmDynamicSegmentationWiz_Toolbars_Dock_Area_Left = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._frmDynamicSegmentationWiz_Toolbars_Dock_Area_Right = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._frmDynamicSegmentationWiz_Toolbars_Dock_Area_Top = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me._frmDynamicSegmentationWiz_Toolbars_Dock_Area_Bottom = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
        Me.UltraLabel1 = New Infragistics.Win.Misc.UltraLabel
        Me.UltraTabPageControl1.SuspendLayout()
        Me.upnlMap.ClientArea.SuspendLayout()
        Me.upnlMap.SuspendLayout()
        Me.upnlAddSegment.ClientArea.SuspendLayout()
        Me.upnlAddSegment.SuspendLayout()
        CType(Me.ugrSegments, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.upnlBottom.ClientArea.SuspendLayout()
        Me.upnlBottom.SuspendLayout()
        CType(Me.chkReverse, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.utcWizard, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.utcWizard.SuspendLayout()
        Me.UltraTabSharedControlsPage1.SuspendLayout()
        CType(Me.utmMapTools, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'UltraTabPageControl1
        '
        Me.UltraTabPageControl1.Controls.Add(Me.upnlMap)
        Me.UltraTabPageControl1.Controls.Add(Me.spltBottom)
        Me.UltraTabPageControl1.Controls.Add(Me.upnlAddSegment)
        Me.UltraTabPageControl1.Controls.Add(Me.upnlBottom)
        Me.UltraTabPageControl1.Location = New System.Drawing.Point(0, 0)
        Me.UltraTabPageControl1.Name = "UltraTabPageControl1"
        Me.UltraTabPageControl1.Size = New System.Drawing.Size(837, 533)
        '
        'upnlMap
        '
        Me.upnlMap.ClientArea.Controls.Add(Me.UltraLabel1)
        Me.upnlMap.Dock = System.Windows.Forms.DockStyle.Fill
        Me.upnlMap.Location = New System.Drawing.Point(0, 0)
        Me.upnlMap.Name = "upnlMap"
        Me.upnlMap.Size = New System.Drawing.Size(837, 339)
        Me.upnlMap.TabIndex = 11
        '
        'spltBottom
        '
        Me.spltBottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(55, Byte), Integer))
        Me.spltBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.spltBottom.Location = New System.Drawing.Point(0, 339)
        Me.spltBottom.Name = "spltBottom"
        Me.spltBottom.RestoreExtent = 30
        Me.spltBottom.Size = New System.Drawing.Size(837, 8)
        Me.spltBottom.TabIndex = 10
        '
        'upnlAddSegment
        '
        '
        'upnlAddSegment.ClientArea
        '
        Me.upnlAddSegment.ClientArea.Controls.Add(Me.ugrSegments)
        Me.upnlAddSegment.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.upnlAddSegment.Location = New System.Drawing.Point(0, 347)
        Me.upnlAddSegment.Name = "upnlAddSegment"
        Me.upnlAddSegment.Size = New System.Drawing.Size(837, 156)
        Me.upnlAddSegment.TabIndex = 7
        '
        'ugrSegments
        '
        Me.ugrSegments.DisplayLayout.AddNewBox.ButtonConnectorStyle = Infragistics.Win.UIElementBorderStyle.None
        Me.ugrSegments.DisplayLayout.AddNewBox.ButtonStyle = Infragistics.Win.UIElementButtonStyle.Button3D
        Me.ugrSegments.DisplayLayout.AddNewBox.Prompt = " "
        Me.ugrSegments.DisplayLayout.AddNewBox.Style = Infragistics.Win.UltraWinGrid.AddNewBoxStyle.Compact
        Me.ugrSegments.DisplayLayout.AutoFitStyle = Infragistics.Win.UltraWinGrid.AutoFitStyle.ResizeAllColumns
        UltraGridBand1.AddButtonCaption = "Add Segment"
        Me.ugrSegments.DisplayLayout.BandsSerializer.Add(UltraGridBand1)
        Me.ugrSegments.DisplayLayout.CaptionVisible = Infragistics.Win.DefaultableBoolean.[False]
        Me.ugrSegments.DisplayLayout.Override.AllowAddNew = Infragistics.Win.UltraWinGrid.AllowAddNew.Yes
        Me.ugrSegments.DisplayLayout.Override.AllowDelete = Infragistics.Win.DefaultableBoolean.[True]
        Me.ugrSegments.DisplayLayout.Override.AllowUpdate = Infragistics.Win.DefaultableBoolean.[True]
        Me.ugrSegments.DisplayLayout.Override.CellClickAction = Infragistics.Win.UltraWinGrid.CellClickAction.EditAndSelectText
        Me.ugrSegments.DisplayLayout.Override.SelectTypeCell = Infragistics.Win.UltraWinGrid.SelectType.Single
        Me.ugrSegments.DisplayLayout.Override.SelectTypeRow = Infragistics.Win.UltraWinGrid.SelectType.Extended
        Me.ugrSegments.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ugrSegments.Location = New System.Drawing.Point(0, 0)
        Me.ugrSegments.Name = "ugrSegments"
        Me.ugrSegments.Size = New System.Drawing.Size(837, 156)
        Me.ugrSegments.TabIndex = 1
        Me.ugrSegments.Text = "UltraGrid1"
        Me.ugrSegments.UpdateMode = Infragistics.Win.UltraWinGrid.UpdateMode.OnUpdate
        '
        'upnlBottom
        '
        '
        'upnlBottom.ClientArea
        '
        Me.upnlBottom.ClientArea.Controls.Add(Me.ubtnSaveSegmentation)
        Me.upnlBottom.ClientArea.Controls.Add(Me.btnClearSegments)
        Me.upnlBottom.ClientArea.Controls.Add(Me.chkReverse)
        Me.upnlBottom.ClientArea.Controls.Add(Me.btnClose)
        Me.upnlBottom.ClientArea.Controls.Add(Me.btnPrescribe)
        Me.upnlBottom.ClientArea.Controls.Add(Me.btnAddRow)
        Me.upnlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.upnlBottom.Location = New System.Drawing.Point(0, 503)
        Me.upnlBottom.Name = "upnlBottom"
        Me.upnlBottom.Size = New System.Drawing.Size(837, 30)
        Me.upnlBottom.TabIndex = 7
        '
        'ubtnSaveSegmentation
        '
        Me.ubtnSaveSegmentation.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ubtnSaveSegmentation.Location = New System.Drawing.Point(592, 4)
        Me.ubtnSaveSegmentation.Name = "ubtnSaveSegmentation"
        Me.ubtnSaveSegmentation.Size = New System.Drawing.Size(78, 23)
        Me.ubtnSaveSegmentation.TabIndex = 7
        Me.ubtnSaveSegmentation.Text = "&Save"
        Me.ubtnSaveSegmentation.Visible = False
        '
        'btnClearSegments
        '
        Me.btnClearSegments.Location = New System.Drawing.Point(245, 3)
        Me.btnClearSegments.Name = "btnClearSegments"
        Me.btnClearSegments.Size = New System.Drawing.Size(108, 24)
        Me.btnClearSegments.TabIndex = 6
        Me.btnClearSegments.Text = "Clear Segments"
        '
        'chkReverse
        '
        Me.chkReverse.BackColor = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.chkReverse.BackColorInternal = System.Drawing.Color.FromArgb(CType(CType(242, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.chkReverse.Location = New System.Drawing.Point(117, 6)
        Me.chkReverse.Name = "chkReverse"
        Me.chkReverse.Size = New System.Drawing.Size(122, 20)
        Me.chkReverse.TabIndex = 0
        Me.chkReverse.Text = "Reverse start point"
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.Location = New System.Drawing.Point(756, 4)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(78, 23)
        Me.btnClose.TabIndex = 5
        Me.btnClose.Text = "&Close"
        '
        'btnPrescribe
        '
        Me.btnPrescribe.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPrescribe.Location = New System.Drawing.Point(674, 4)
        Me.btnPrescribe.Name = "btnPrescribe"
        Me.btnPrescribe.Size = New System.Drawing.Size(78, 23)
        Me.btnPrescribe.TabIndex = 4
        Me.btnPrescribe.Text = "&Prescribe"
        '
        'btnAddRow
        '
        Me.btnAddRow.Location = New System.Drawing.Point(3, 4)
        Me.btnAddRow.Name = "btnAddRow"
        Me.btnAddRow.Size = New System.Drawing.Size(108, 24)
        Me.btnAddRow.TabIndex = 3
        Me.btnAddRow.Text = "Add Segment"
        '
        'UltraTabPageControl2
        '
        Me.UltraTabPageControl2.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabPageControl2.Name = "UltraTabPageControl2"
        Me.UltraTabPageControl2.Size = New System.Drawing.Size(837, 533)
        '
        'utcWizard
        '
        Me.utcWizard.Controls.Add(Me.UltraTabSharedControlsPage1)
        Me.utcWizard.Controls.Add(Me.UltraTabPageControl1)
        Me.utcWizard.Controls.Add(Me.UltraTabPageControl2)
        Me.utcWizard.Dock = System.Windows.Forms.DockStyle.Fill
        Me.utcWizard.Location = New System.Drawing.Point(8, 59)
        Me.utcWizard.Name = "utcWizard"
        Me.utcWizard.SharedControls.AddRange(New System.Windows.Forms.Control() {Me.upnlBottom})
        Me.utcWizard.SharedControlsPage = Me.UltraTabSharedControlsPage1
        Me.utcWizard.Size = New System.Drawing.Size(837, 533)
        Me.utcWizard.Style = Infragistics.Win.UltraWinTabControl.UltraTabControlStyle.Wizard
        Me.utcWizard.TabIndex = 7
        UltraTab1.Key = "Step1"
        UltraTab1.TabPage = Me.UltraTabPageControl1
        UltraTab1.Text = "tab1"
        UltraTab2.Key = "Step2"
        UltraTab2.TabPage = Me.UltraTabPageControl2
        UltraTab2.Text = "tab2"
        Me.utcWizard.Tabs.AddRange(New Infragistics.Win.UltraWinTabControl.UltraTab() {UltraTab1, UltraTab2})
        '
        'UltraTabSharedControlsPage1
        '
        Me.UltraTabSharedControlsPage1.Controls.Add(Me.upnlBottom)
        Me.UltraTabSharedControlsPage1.Location = New System.Drawing.Point(-10000, -10000)
        Me.UltraTabSharedControlsPage1.Name = "UltraTabSharedControlsPage1"
        Me.UltraTabSharedControlsPage1.Size = New System.Drawing.Size(837, 533)
        '
        'utmMapTools
        '
        Me.utmMapTools.DesignerFlags = 1
        Me.utmMapTools.DockWithinContainer = Me
        Me.utmMapTools.DockWithinContainerBaseType = GetType(System.Windows.Forms.Form)
        Me.utmMapTools.FormDisplayStyle = Infragistics.Win.UltraWinToolbars.FormDisplayStyle.Standard
        Me.utmMapTools.IsGlassSupported = False
        oOptionSet.AllowAllUp = False
        Me.utmMapTools.OptionSets.Add(oOptionSet)
        Me.utmMapTools.ShowFullMenusDelay = 500
        UltraToolbar1.DockedColumn = 0
        UltraToolbar1.DockedRow = 0
        UltraToolbar1.NonInheritedTools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {StateButtonTool7, StateButtonTool1, StateButtonTool2, StateButtonTool5, ButtonTool1, ButtonTool2, ButtonTool3})
        UltraToolbar1.Settings.AllowCustomize = Infragistics.Win.DefaultableBoolean.[False]
        UltraToolbar1.Text = "utbMapTools"
        Me.utmMapTools.Toolbars.AddRange(New Infragistics.Win.UltraWinToolbars.UltraToolbar() {UltraToolbar1})
        StateButtonTool3.OptionSetKey = "MapToolsSet"
        Appearance1.Image = CType(resources.GetObject("Appearance1.Image"), Object)
        StateButtonTool3.SharedPropsInternal.AppearancesSmall.Appearance = Appearance1
        StateButtonTool3.SharedPropsInternal.Caption = "Zoom In"
        StateButtonTool4.OptionSetKey = "MapToolsSet"
        Appearance2.Image = CType(resources.GetObject("Appearance2.Image"), Object)
        StateButtonTool4.SharedPropsInternal.AppearancesSmall.Appearance = Appearance2
        StateButtonTool4.SharedPropsInternal.Caption = "Zoom Out"
        Appearance3.Image = CType(resources.GetObject("Appearance3.Image"), Object)
        ButtonTool4.SharedPropsInternal.AppearancesSmall.Appearance = Appearance3
        ButtonTool4.SharedPropsInternal.Caption = "Flash"
        StateButtonTool6.OptionSetKey = "MapToolsSet"
        Appearance4.Image = CType(resources.GetObject("Appearance4.Image"), Object)
        StateButtonTool6.SharedPropsInternal.AppearancesSmall.Appearance = Appearance4
        StateButtonTool6.SharedPropsInternal.Caption = "Pan"
        StateButtonTool8.OptionSetKey = "MapToolsSet"
        Appearance5.Image = CType(resources.GetObject("Appearance5.Image"), Object)
        StateButtonTool8.SharedPropsInternal.AppearancesSmall.Appearance = Appearance5
        StateButtonTool8.SharedPropsInternal.Caption = "Set Start/Length"
        Appearance6.Image = CType(resources.GetObject("Appearance6.Image"), Object)
        ButtonTool5.SharedPropsInternal.AppearancesSmall.Appearance = Appearance6
        ButtonTool5.SharedPropsInternal.Caption = "Zoom to Full Extent"
        Appearance7.Image = CType(resources.GetObject("Appearance7.Image"), Object)
        ButtonTool6.SharedPropsInternal.AppearancesSmall.Appearance = Appearance7
        ButtonTool6.SharedPropsInternal.Caption = "Zoom to Extent of Part"
        Me.utmMapTools.Tools.AddRange(New Infragistics.Win.UltraWinToolbars.ToolBase() {StateButtonTool3, StateButtonTool4, ButtonTool4, StateButtonTool6, StateButtonTool8, ButtonTool5, ButtonTool6})
        '
        '_frmDynamicSegmentationWiz_Toolbars_Dock_Area_Left
        '
        Me._frmDynamicSegmentationWiz_Toolbars_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmDynamicSegmentationWiz_Toolbars_Dock_Area_Left.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._frmDynamicSegmentationWiz_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left
        Me._frmDynamicSegmentationWiz_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmDynamicSegmentationWiz_Toolbars_Dock_Area_Left.InitialResizeAreaExtent = 8
        Me._frmDynamicSegmentationWiz_Toolbars_Dock_Area_Left.Location = New System.Drawing.Point(0, 59)
        Me._frmDynamicSegmentationWiz_Toolbars_Dock_Area_Left.Name = "_frmDynamicSegmentationWiz_Toolbars_Dock_Area_Left"
        Me._frmDynamicSegmentationWiz_Toolbars_Dock_Area_Left.Size = New System.Drawing.Size(8, 533)
        Me._frmDynamicSegmentationWiz_Toolbars_Dock_Area_Left.ToolbarsManager = Me.utmMapTools
        '
        '_frmDynamicSegmentationWiz_Toolbars_Dock_Area_Right
        '
        Me._frmDynamicSegmentationWiz_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmDynamicSegmentationWiz_Toolbars_Dock_Area_Right.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._frmDynamicSegmentationWiz_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right
        Me._frmDynamicSegmentationWiz_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmDynamicSegmentationWiz_Toolbars_Dock_Area_Right.InitialResizeAreaExtent = 8
        Me._frmDynamicSegmentationWiz_Toolbars_Dock_Area_Right.Location = New System.Drawing.Point(845, 59)
        Me._frmDynamicSegmentationWiz_Toolbars_Dock_Area_Right.Name = "_frmDynamicSegmentationWiz_Toolbars_Dock_Area_Right"
        Me._frmDynamicSegmentationWiz_Toolbars_Dock_Area_Right.Size = New System.Drawing.Size(8, 533)
        Me._frmDynamicSegmentationWiz_Toolbars_Dock_Area_Right.ToolbarsManager = Me.utmMapTools
        '
        '_frmDynamicSegmentationWiz_Toolbars_Dock_Area_Top
        '
        Me._frmDynamicSegmentationWiz_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmDynamicSegmentationWiz_Toolbars_Dock_Area_Top.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._frmDynamicSegmentationWiz_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top
        Me._frmDynamicSegmentationWiz_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmDynamicSegmentationWiz_Toolbars_Dock_Area_Top.Location = New System.Drawing.Point(0, 0)
        Me._frmDynamicSegmentationWiz_Toolbars_Dock_Area_Top.Name = "_frmDynamicSegmentationWiz_Toolbars_Dock_Area_Top"
        Me._frmDynamicSegmentationWiz_Toolbars_Dock_Area_Top.Size = New System.Drawing.Size(853, 59)
        Me._frmDynamicSegmentationWiz_Toolbars_Dock_Area_Top.ToolbarsManager = Me.utmMapTools
        '
        '_frmDynamicSegmentationWiz_Toolbars_Dock_Area_Bottom
        '
        Me._frmDynamicSegmentationWiz_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping
        Me._frmDynamicSegmentationWiz_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.Color.FromArgb(CType(CType(191, Byte), Integer), CType(CType(219, Byte), Integer), CType(CType(255, Byte), Integer))
        Me._frmDynamicSegmentationWiz_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom
        Me._frmDynamicSegmentationWiz_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frmDynamicSegmentationWiz_Toolbars_Dock_Area_Bottom.InitialResizeAreaExtent = 8
        Me._frmDynamicSegmentationWiz_Toolbars_Dock_Area_Bottom.Location = New System.Drawing.Point(0, 592)
        Me._frmDynamicSegmentationWiz_Toolbars_Dock_Area_Bottom.Name = "_frmDynamicSegmentationWiz_Toolbars_Dock_Area_Bottom"
        Me._frmDynamicSegmentationWiz_Toolbars_Dock_Area_Bottom.Size = New System.Drawing.Size(853, 8)
        Me._frmDynamicSegmentationWiz_Toolbars_Dock_Area_Bottom.ToolbarsManager = Me.utmMapTools
        '
        'UltraLabel1
        '
        Me.UltraLabel1.Location = New System.Drawing.Point(331, 101)
        Me.UltraLabel1.Name = "UltraLabel1"
        Me.UltraLabel1.Size = New System.Drawing.Size(363, 167)
        Me.UltraLabel1.TabIndex = 0
        Me.UltraLabel1.Text = "1 - click in the ""Set Segment Length"" cell" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2" & _
            " - click in any other cell" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'frmDynamicSegmentationWiz
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(853, 600)
        Me.Controls.Add(Me.utcWizard)
        Me.Controls.Add(Me._frmDynamicSegmentationWiz_Toolbars_Dock_Area_Left)
        Me.Controls.Add(Me._frmDynamicSegmentationWiz_Toolbars_Dock_Area_Right)
        Me.Controls.Add(Me._frmDynamicSegmentationWiz_Toolbars_Dock_Area_Bottom)
        Me.Controls.Add(Me._frmDynamicSegmentationWiz_Toolbars_Dock_Area_Top)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(853, 600)
        Me.Name = "frmDynamicSegmentationWiz"
        Me.ShowInTaskbar = False
        Me.Text = "Define Segments"
        Me.UltraTabPageControl1.ResumeLayout(False)
        Me.upnlMap.ClientArea.ResumeLayout(False)
        Me.upnlMap.ResumeLayout(False)
        Me.upnlAddSegment.ClientArea.ResumeLayout(False)
        Me.upnlAddSegment.ResumeLayout(False)
        CType(Me.ugrSegments, System.ComponentModel.ISupportInitialize).EndInit()
        Me.upnlBottom.ClientArea.ResumeLayout(False)
        Me.upnlBottom.ResumeLayout(False)
        CType(Me.chkReverse, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.utcWizard, System.ComponentModel.ISupportInitialize).EndInit()
        Me.utcWizard.ResumeLayout(False)
        Me.UltraTabSharedControlsPage1.ResumeLayout(False)
        CType(Me.utmMapTools, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ugrSegments As Infragistics.Win.UltraWinGrid.UltraGrid
    Private WithEvents utcWizard As Infragistics.Win.UltraWinTabControl.UltraTabControl
    Friend WithEvents UltraTabSharedControlsPage1 As Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
    Friend WithEvents UltraTabPageControl1 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents spltBottom As Infragistics.Win.Misc.UltraSplitter
    Friend WithEvents upnlMap As Infragistics.Win.Misc.UltraPanel
    Friend WithEvents UltraTabPageControl2 As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Private WithEvents chkReverse As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Private WithEvents btnAddRow As Infragistics.Win.Misc.UltraButton
    Private WithEvents upnlAddSegment As Infragistics.Win.Misc.UltraPanel
    Private WithEvents upnlBottom As Infragistics.Win.Misc.UltraPanel
    Private WithEvents btnClose As Infragistics.Win.Misc.UltraButton
    Private WithEvents btnPrescribe As Infragistics.Win.Misc.UltraButton
    Private WithEvents btnClearSegments As Infragistics.Win.Misc.UltraButton
    Private WithEvents utmMapTools As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager
    Friend WithEvents _frmDynamicSegmentationWiz_Toolbars_Dock_Area_Left As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _frmDynamicSegmentationWiz_Toolbars_Dock_Area_Right As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _frmDynamicSegmentationWiz_Toolbars_Dock_Area_Bottom As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _frmDynamicSegmentationWiz_Toolbars_Dock_Area_Top As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Private WithEvents ubtnSaveSegmentation As Infragistics.Win.Misc.UltraButton
    Private WithEvents UltraLabel1 As Infragistics.Win.Misc.UltraLabel
End Class
End Namespace
