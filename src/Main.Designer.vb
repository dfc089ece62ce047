<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Main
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Main))
        Me.PanelDriveList = New System.Windows.Forms.Panel()
        Me.PanelMiddleButtons = New System.Windows.Forms.Panel()
        Me.btnChangeDestination = New System.Windows.Forms.Button()
        Me.btnHelp = New System.Windows.Forms.Button()
        Me.btnMove = New System.Windows.Forms.Button()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.btnBack = New System.Windows.Forms.Button()
        Me.btnSettings = New System.Windows.Forms.Button()
        Me.btnRemove = New System.Windows.Forms.Button()
        Me.lbSource = New System.Windows.Forms.Label()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripProgressBar1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.lbStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.SplitMain = New System.Windows.Forms.SplitContainer()
        Me.PanellbDestination = New System.Windows.Forms.Panel()
        Me.btnDestinationView = New System.Windows.Forms.Button()
        Me.btnDestinationSelect = New System.Windows.Forms.Button()
        Me.btnDestinationSort = New System.Windows.Forms.Button()
        Me.lbDestination = New System.Windows.Forms.Label()
        Me.PanellbSource = New System.Windows.Forms.Panel()
        Me.btnSourceView = New System.Windows.Forms.Button()
        Me.btnSourceSelect = New System.Windows.Forms.Button()
        Me.btnSourceSort = New System.Windows.Forms.Button()
        Me.PanelFolderListSource = New System.Windows.Forms.Panel()
        Me.PanelFolderListDestination = New System.Windows.Forms.Panel()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.bgwMove = New System.ComponentModel.BackgroundWorker()
        Me.bgwBack = New System.ComponentModel.BackgroundWorker()
        Me.bgwUpdate = New System.ComponentModel.BackgroundWorker()
        Me.bgwUpdateCheck = New System.ComponentModel.BackgroundWorker()
        Me.ContextMove = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMoveNormal = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMoveKeep = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMoveBack = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMoveBackNormal = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMoveBackKeep = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextSourceSort = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripSourceSortAdded = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSourceSortAlpabetic = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSourceSortSize = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSourceSortStatus = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSourceSortSourceDrive = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSourceSortDestinationDrive = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSourceSortAscending = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSourceSortDescending = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextDestinationSort = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripDestinationSortAdded = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripDestinationSortAlpabetic = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripDestinationSortSize = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripDestinationSortStatus = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripDestinationSortSourceDrive = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripDestinationSortDestinationDrive = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripDestinationSortAscending = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripDestinationSortDescending = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextSourceView = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripSourceViewDetailed = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSourceViewSimple = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextDestinationView = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripDestinationViewDetailed = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripDestinationViewSimple = New System.Windows.Forms.ToolStripMenuItem()
        Me.PanelMiddleButtons.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        CType(Me.SplitMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitMain.Panel1.SuspendLayout()
        Me.SplitMain.Panel2.SuspendLayout()
        Me.SplitMain.SuspendLayout()
        Me.PanellbDestination.SuspendLayout()
        Me.PanellbSource.SuspendLayout()
        Me.ContextMove.SuspendLayout()
        Me.ContextMoveBack.SuspendLayout()
        Me.ContextSourceSort.SuspendLayout()
        Me.ContextDestinationSort.SuspendLayout()
        Me.ContextSourceView.SuspendLayout()
        Me.ContextDestinationView.SuspendLayout()
        Me.SuspendLayout()
        '
        'PanelDriveList
        '
        Me.PanelDriveList.AutoScroll = True
        Me.PanelDriveList.BackColor = System.Drawing.SystemColors.Window
        Me.PanelDriveList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PanelDriveList.Location = New System.Drawing.Point(0, 0)
        Me.PanelDriveList.Name = "PanelDriveList"
        Me.PanelDriveList.Size = New System.Drawing.Size(1186, 60)
        Me.PanelDriveList.TabIndex = 5
        '
        'PanelMiddleButtons
        '
        Me.PanelMiddleButtons.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PanelMiddleButtons.Controls.Add(Me.btnChangeDestination)
        Me.PanelMiddleButtons.Controls.Add(Me.btnHelp)
        Me.PanelMiddleButtons.Controls.Add(Me.btnMove)
        Me.PanelMiddleButtons.Controls.Add(Me.btnExit)
        Me.PanelMiddleButtons.Controls.Add(Me.btnAdd)
        Me.PanelMiddleButtons.Controls.Add(Me.btnBack)
        Me.PanelMiddleButtons.Controls.Add(Me.btnSettings)
        Me.PanelMiddleButtons.Controls.Add(Me.btnRemove)
        Me.PanelMiddleButtons.Location = New System.Drawing.Point(573, 28)
        Me.PanelMiddleButtons.Name = "PanelMiddleButtons"
        Me.PanelMiddleButtons.Size = New System.Drawing.Size(40, 439)
        Me.PanelMiddleButtons.TabIndex = 8
        '
        'btnChangeDestination
        '
        Me.btnChangeDestination.Image = My.Resources.Resources.Folder_16x16
        Me.btnChangeDestination.Location = New System.Drawing.Point(0, 92)
        Me.btnChangeDestination.Name = "btnChangeDestination"
        Me.btnChangeDestination.Padding = New System.Windows.Forms.Padding(2, 0, 0, 0)
        Me.btnChangeDestination.Size = New System.Drawing.Size(40, 40)
        Me.btnChangeDestination.TabIndex = 8
        Me.btnChangeDestination.UseVisualStyleBackColor = True
        '
        'btnHelp
        '
        Me.btnHelp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnHelp.Image = My.Resources.Resources.Help_16
        Me.btnHelp.Location = New System.Drawing.Point(0, 304)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(40, 40)
        Me.btnHelp.TabIndex = 5
        Me.btnHelp.UseVisualStyleBackColor = True
        '
        'btnMove
        '
        Me.btnMove.Image = My.Resources.Resources.Move_16
        Me.btnMove.Location = New System.Drawing.Point(0, 138)
        Me.btnMove.Name = "btnMove"
        Me.btnMove.Size = New System.Drawing.Size(40, 40)
        Me.btnMove.TabIndex = 3
        Me.btnMove.UseVisualStyleBackColor = True
        '
        'btnExit
        '
        Me.btnExit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnExit.Image = My.Resources.Resources.Exit_16
        Me.btnExit.Location = New System.Drawing.Point(0, 396)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Padding = New System.Windows.Forms.Padding(1, 0, 0, 0)
        Me.btnExit.Size = New System.Drawing.Size(40, 40)
        Me.btnExit.TabIndex = 7
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'btnAdd
        '
        Me.btnAdd.Image = My.Resources.Resources.Add_16
        Me.btnAdd.Location = New System.Drawing.Point(0, 0)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(40, 40)
        Me.btnAdd.TabIndex = 1
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'btnBack
        '
        Me.btnBack.Image = My.Resources.Resources.Back_16_2
        Me.btnBack.Location = New System.Drawing.Point(0, 184)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(40, 40)
        Me.btnBack.TabIndex = 4
        Me.btnBack.UseVisualStyleBackColor = True
        '
        'btnSettings
        '
        Me.btnSettings.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSettings.Image = My.Resources.Resources.Settings_16
        Me.btnSettings.Location = New System.Drawing.Point(0, 351)
        Me.btnSettings.Name = "btnSettings"
        Me.btnSettings.Size = New System.Drawing.Size(40, 40)
        Me.btnSettings.TabIndex = 6
        Me.btnSettings.UseVisualStyleBackColor = True
        '
        'btnRemove
        '
        Me.btnRemove.Image = My.Resources.Resources.Delete_16_2
        Me.btnRemove.Location = New System.Drawing.Point(0, 46)
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Size = New System.Drawing.Size(40, 40)
        Me.btnRemove.TabIndex = 2
        Me.btnRemove.UseVisualStyleBackColor = True
        '
        'lbSource
        '
        Me.lbSource.AutoSize = True
        Me.lbSource.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbSource.Location = New System.Drawing.Point(3, 7)
        Me.lbSource.Name = "lbSource"
        Me.lbSource.Size = New System.Drawing.Size(129, 18)
        Me.lbSource.TabIndex = 1
        Me.lbSource.Text = "Folders in Source:"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.SystemColors.Control
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripProgressBar1, Me.lbStatus})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 536)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1186, 22)
        Me.StatusStrip1.TabIndex = 8
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripProgressBar1
        '
        Me.ToolStripProgressBar1.Name = "ToolStripProgressBar1"
        Me.ToolStripProgressBar1.Size = New System.Drawing.Size(100, 16)
        Me.ToolStripProgressBar1.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.ToolStripProgressBar1.Visible = False
        '
        'lbStatus
        '
        Me.lbStatus.Name = "lbStatus"
        Me.lbStatus.Size = New System.Drawing.Size(0, 17)
        '
        'SplitMain
        '
        Me.SplitMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitMain.Location = New System.Drawing.Point(0, 0)
        Me.SplitMain.Name = "SplitMain"
        Me.SplitMain.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitMain.Panel1
        '
        Me.SplitMain.Panel1.BackColor = System.Drawing.Color.White
        Me.SplitMain.Panel1.Controls.Add(Me.PanellbDestination)
        Me.SplitMain.Panel1.Controls.Add(Me.PanellbSource)
        Me.SplitMain.Panel1.Controls.Add(Me.PanelMiddleButtons)
        Me.SplitMain.Panel1.Controls.Add(Me.PanelFolderListSource)
        Me.SplitMain.Panel1.Controls.Add(Me.PanelFolderListDestination)
        Me.SplitMain.Panel1MinSize = 350
        '
        'SplitMain.Panel2
        '
        Me.SplitMain.Panel2.Controls.Add(Me.PanelDriveList)
        Me.SplitMain.Panel2MinSize = 60
        Me.SplitMain.Size = New System.Drawing.Size(1186, 536)
        Me.SplitMain.SplitterDistance = 471
        Me.SplitMain.SplitterWidth = 5
        Me.SplitMain.TabIndex = 9
        '
        'PanellbDestination
        '
        Me.PanellbDestination.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanellbDestination.Controls.Add(Me.btnDestinationView)
        Me.PanellbDestination.Controls.Add(Me.btnDestinationSelect)
        Me.PanellbDestination.Controls.Add(Me.btnDestinationSort)
        Me.PanellbDestination.Controls.Add(Me.lbDestination)
        Me.PanellbDestination.Location = New System.Drawing.Point(619, 0)
        Me.PanellbDestination.Name = "PanellbDestination"
        Me.PanellbDestination.Size = New System.Drawing.Size(567, 27)
        Me.PanellbDestination.TabIndex = 21
        '
        'btnDestinationView
        '
        Me.btnDestinationView.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDestinationView.Image = My.Resources.Resources.application_list
        Me.btnDestinationView.Location = New System.Drawing.Point(480, 2)
        Me.btnDestinationView.Name = "btnDestinationView"
        Me.btnDestinationView.Size = New System.Drawing.Size(24, 24)
        Me.btnDestinationView.TabIndex = 24
        Me.btnDestinationView.UseVisualStyleBackColor = True
        '
        'btnDestinationSelect
        '
        Me.btnDestinationSelect.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDestinationSelect.Image = My.Resources.Resources.ui_check_boxes
        Me.btnDestinationSelect.Location = New System.Drawing.Point(540, 2)
        Me.btnDestinationSelect.Name = "btnDestinationSelect"
        Me.btnDestinationSelect.Size = New System.Drawing.Size(24, 24)
        Me.btnDestinationSelect.TabIndex = 23
        Me.btnDestinationSelect.UseVisualStyleBackColor = True
        '
        'btnDestinationSort
        '
        Me.btnDestinationSort.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDestinationSort.Image = My.Resources.Resources.sort_down_2
        Me.btnDestinationSort.Location = New System.Drawing.Point(510, 2)
        Me.btnDestinationSort.Name = "btnDestinationSort"
        Me.btnDestinationSort.Size = New System.Drawing.Size(24, 24)
        Me.btnDestinationSort.TabIndex = 22
        Me.btnDestinationSort.UseVisualStyleBackColor = True
        '
        'lbDestination
        '
        Me.lbDestination.AutoSize = True
        Me.lbDestination.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbDestination.Location = New System.Drawing.Point(3, 6)
        Me.lbDestination.Name = "lbDestination"
        Me.lbDestination.Size = New System.Drawing.Size(155, 18)
        Me.lbDestination.TabIndex = 1
        Me.lbDestination.Text = "Folders in Destination:"
        '
        'PanellbSource
        '
        Me.PanellbSource.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanellbSource.Controls.Add(Me.btnSourceView)
        Me.PanellbSource.Controls.Add(Me.btnSourceSelect)
        Me.PanellbSource.Controls.Add(Me.btnSourceSort)
        Me.PanellbSource.Controls.Add(Me.lbSource)
        Me.PanellbSource.Location = New System.Drawing.Point(0, 0)
        Me.PanellbSource.Name = "PanellbSource"
        Me.PanellbSource.Size = New System.Drawing.Size(567, 27)
        Me.PanellbSource.TabIndex = 20
        '
        'btnSourceView
        '
        Me.btnSourceView.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSourceView.Image = My.Resources.Resources.application_list
        Me.btnSourceView.Location = New System.Drawing.Point(480, 2)
        Me.btnSourceView.Name = "btnSourceView"
        Me.btnSourceView.Size = New System.Drawing.Size(24, 24)
        Me.btnSourceView.TabIndex = 22
        Me.btnSourceView.UseVisualStyleBackColor = True
        '
        'btnSourceSelect
        '
        Me.btnSourceSelect.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSourceSelect.Image = My.Resources.Resources.ui_check_boxes
        Me.btnSourceSelect.Location = New System.Drawing.Point(540, 2)
        Me.btnSourceSelect.Name = "btnSourceSelect"
        Me.btnSourceSelect.Size = New System.Drawing.Size(24, 24)
        Me.btnSourceSelect.TabIndex = 21
        Me.btnSourceSelect.UseVisualStyleBackColor = True
        '
        'btnSourceSort
        '
        Me.btnSourceSort.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSourceSort.Image = My.Resources.Resources.sort_down_2
        Me.btnSourceSort.Location = New System.Drawing.Point(510, 2)
        Me.btnSourceSort.Name = "btnSourceSort"
        Me.btnSourceSort.Size = New System.Drawing.Size(24, 24)
        Me.btnSourceSort.TabIndex = 20
        Me.btnSourceSort.UseVisualStyleBackColor = True
        '
        'PanelFolderListSource
        '
        Me.PanelFolderListSource.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PanelFolderListSource.AutoScroll = True
        Me.PanelFolderListSource.BackColor = System.Drawing.Color.Transparent
        Me.PanelFolderListSource.Location = New System.Drawing.Point(0, 28)
        Me.PanelFolderListSource.Name = "PanelFolderListSource"
        Me.PanelFolderListSource.Size = New System.Drawing.Size(567, 439)
        Me.PanelFolderListSource.TabIndex = 2
        '
        'PanelFolderListDestination
        '
        Me.PanelFolderListDestination.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PanelFolderListDestination.AutoScroll = True
        Me.PanelFolderListDestination.BackColor = System.Drawing.Color.Transparent
        Me.PanelFolderListDestination.Location = New System.Drawing.Point(619, 28)
        Me.PanelFolderListDestination.Name = "PanelFolderListDestination"
        Me.PanelFolderListDestination.Size = New System.Drawing.Size(567, 439)
        Me.PanelFolderListDestination.TabIndex = 6
        '
        'ToolTip1
        '
        Me.ToolTip1.BackColor = System.Drawing.SystemColors.Menu
        Me.ToolTip1.IsBalloon = True
        '
        'bgwMove
        '
        Me.bgwMove.WorkerReportsProgress = True
        '
        'bgwBack
        '
        Me.bgwBack.WorkerReportsProgress = True
        '
        'ContextMove
        '
        Me.ContextMove.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMoveNormal, Me.ToolStripMoveKeep})
        Me.ContextMove.Name = "ContextMove"
        Me.ContextMove.Size = New System.Drawing.Size(153, 48)
        '
        'ToolStripMoveNormal
        '
        Me.ToolStripMoveNormal.Image = My.Resources.Resources.MoveNormal_16
        Me.ToolStripMoveNormal.Name = "ToolStripMoveNormal"
        Me.ToolStripMoveNormal.Size = New System.Drawing.Size(152, 22)
        Me.ToolStripMoveNormal.Text = "Normal Move"
        '
        'ToolStripMoveKeep
        '
        Me.ToolStripMoveKeep.Image = My.Resources.Resources.MoveKeep_16
        Me.ToolStripMoveKeep.Name = "ToolStripMoveKeep"
        Me.ToolStripMoveKeep.Size = New System.Drawing.Size(152, 22)
        Me.ToolStripMoveKeep.Text = "Keep in Source"
        '
        'ContextMoveBack
        '
        Me.ContextMoveBack.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMoveBackNormal, Me.ToolStripMoveBackKeep})
        Me.ContextMoveBack.Name = "ContextMove"
        Me.ContextMoveBack.Size = New System.Drawing.Size(177, 48)
        '
        'ToolStripMoveBackNormal
        '
        Me.ToolStripMoveBackNormal.Image = My.Resources.Resources.BackNormal_16
        Me.ToolStripMoveBackNormal.Name = "ToolStripMoveBackNormal"
        Me.ToolStripMoveBackNormal.Size = New System.Drawing.Size(176, 22)
        Me.ToolStripMoveBackNormal.Text = "Normal Move"
        Me.ToolStripMoveBackNormal.ToolTipText = "Dette er en test"
        '
        'ToolStripMoveBackKeep
        '
        Me.ToolStripMoveBackKeep.Image = My.Resources.Resources.BackKeep_16
        Me.ToolStripMoveBackKeep.Name = "ToolStripMoveBackKeep"
        Me.ToolStripMoveBackKeep.Size = New System.Drawing.Size(176, 22)
        Me.ToolStripMoveBackKeep.Text = "Keep in Destination"
        Me.ToolStripMoveBackKeep.ToolTipText = "Dette ogsp"
        '
        'ContextSourceSort
        '
        Me.ContextSourceSort.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSourceSortAdded, Me.ToolStripSourceSortAlpabetic, Me.ToolStripSourceSortSize, Me.ToolStripSourceSortStatus, Me.ToolStripSourceSortSourceDrive, Me.ToolStripSourceSortDestinationDrive, Me.ToolStripSeparator1, Me.ToolStripSourceSortAscending, Me.ToolStripSourceSortDescending})
        Me.ContextSourceSort.Name = "ContextSourceSort"
        Me.ContextSourceSort.ShowCheckMargin = True
        Me.ContextSourceSort.ShowImageMargin = False
        Me.ContextSourceSort.Size = New System.Drawing.Size(164, 186)
        '
        'ToolStripSourceSortAdded
        '
        Me.ToolStripSourceSortAdded.Name = "ToolStripSourceSortAdded"
        Me.ToolStripSourceSortAdded.Size = New System.Drawing.Size(163, 22)
        Me.ToolStripSourceSortAdded.Text = "Added"
        '
        'ToolStripSourceSortAlpabetic
        '
        Me.ToolStripSourceSortAlpabetic.Name = "ToolStripSourceSortAlpabetic"
        Me.ToolStripSourceSortAlpabetic.Size = New System.Drawing.Size(163, 22)
        Me.ToolStripSourceSortAlpabetic.Text = "Alphabetic"
        '
        'ToolStripSourceSortSize
        '
        Me.ToolStripSourceSortSize.Name = "ToolStripSourceSortSize"
        Me.ToolStripSourceSortSize.Size = New System.Drawing.Size(163, 22)
        Me.ToolStripSourceSortSize.Text = "Size"
        '
        'ToolStripSourceSortStatus
        '
        Me.ToolStripSourceSortStatus.Name = "ToolStripSourceSortStatus"
        Me.ToolStripSourceSortStatus.Size = New System.Drawing.Size(163, 22)
        Me.ToolStripSourceSortStatus.Text = "Status"
        '
        'ToolStripSourceSortSourceDrive
        '
        Me.ToolStripSourceSortSourceDrive.Name = "ToolStripSourceSortSourceDrive"
        Me.ToolStripSourceSortSourceDrive.Size = New System.Drawing.Size(163, 22)
        Me.ToolStripSourceSortSourceDrive.Text = "Source drive"
        '
        'ToolStripSourceSortDestinationDrive
        '
        Me.ToolStripSourceSortDestinationDrive.Name = "ToolStripSourceSortDestinationDrive"
        Me.ToolStripSourceSortDestinationDrive.Size = New System.Drawing.Size(163, 22)
        Me.ToolStripSourceSortDestinationDrive.Text = "Destination drive"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(160, 6)
        '
        'ToolStripSourceSortAscending
        '
        Me.ToolStripSourceSortAscending.Name = "ToolStripSourceSortAscending"
        Me.ToolStripSourceSortAscending.Size = New System.Drawing.Size(163, 22)
        Me.ToolStripSourceSortAscending.Text = "Ascending"
        '
        'ToolStripSourceSortDescending
        '
        Me.ToolStripSourceSortDescending.Name = "ToolStripSourceSortDescending"
        Me.ToolStripSourceSortDescending.Size = New System.Drawing.Size(163, 22)
        Me.ToolStripSourceSortDescending.Text = "Descending"
        '
        'ContextDestinationSort
        '
        Me.ContextDestinationSort.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripDestinationSortAdded, Me.ToolStripDestinationSortAlpabetic, Me.ToolStripDestinationSortSize, Me.ToolStripDestinationSortStatus, Me.ToolStripDestinationSortSourceDrive, Me.ToolStripDestinationSortDestinationDrive, Me.ToolStripSeparator2, Me.ToolStripDestinationSortAscending, Me.ToolStripDestinationSortDescending})
        Me.ContextDestinationSort.Name = "ContextSourceSort"
        Me.ContextDestinationSort.ShowCheckMargin = True
        Me.ContextDestinationSort.ShowImageMargin = False
        Me.ContextDestinationSort.Size = New System.Drawing.Size(164, 208)
        '
        'ToolStripDestinationSortAdded
        '
        Me.ToolStripDestinationSortAdded.Name = "ToolStripDestinationSortAdded"
        Me.ToolStripDestinationSortAdded.Size = New System.Drawing.Size(163, 22)
        Me.ToolStripDestinationSortAdded.Text = "Added"
        '
        'ToolStripDestinationSortAlpabetic
        '
        Me.ToolStripDestinationSortAlpabetic.Name = "ToolStripDestinationSortAlpabetic"
        Me.ToolStripDestinationSortAlpabetic.Size = New System.Drawing.Size(163, 22)
        Me.ToolStripDestinationSortAlpabetic.Text = "Alphabetic"
        '
        'ToolStripDestinationSortSize
        '
        Me.ToolStripDestinationSortSize.Name = "ToolStripDestinationSortSize"
        Me.ToolStripDestinationSortSize.Size = New System.Drawing.Size(163, 22)
        Me.ToolStripDestinationSortSize.Text = "Size"
        '
        'ToolStripDestinationSortStatus
        '
        Me.ToolStripDestinationSortStatus.Name = "ToolStripDestinationSortStatus"
        Me.ToolStripDestinationSortStatus.Size = New System.Drawing.Size(163, 22)
        Me.ToolStripDestinationSortStatus.Text = "Status"
        '
        'ToolStripDestinationSortSourceDrive
        '
        Me.ToolStripDestinationSortSourceDrive.Name = "ToolStripDestinationSortSourceDrive"
        Me.ToolStripDestinationSortSourceDrive.Size = New System.Drawing.Size(163, 22)
        Me.ToolStripDestinationSortSourceDrive.Text = "Source drive"
        '
        'ToolStripDestinationSortDestinationDrive
        '
        Me.ToolStripDestinationSortDestinationDrive.Name = "ToolStripDestinationSortDestinationDrive"
        Me.ToolStripDestinationSortDestinationDrive.Size = New System.Drawing.Size(163, 22)
        Me.ToolStripDestinationSortDestinationDrive.Text = "Destination drive"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(160, 6)
        '
        'ToolStripDestinationSortAscending
        '
        Me.ToolStripDestinationSortAscending.Name = "ToolStripDestinationSortAscending"
        Me.ToolStripDestinationSortAscending.Size = New System.Drawing.Size(163, 22)
        Me.ToolStripDestinationSortAscending.Text = "Ascending"
        '
        'ToolStripDestinationSortDescending
        '
        Me.ToolStripDestinationSortDescending.Name = "ToolStripDestinationSortDescending"
        Me.ToolStripDestinationSortDescending.Size = New System.Drawing.Size(163, 22)
        Me.ToolStripDestinationSortDescending.Text = "Descending"
        '
        'ContextSourceView
        '
        Me.ContextSourceView.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSourceViewDetailed, Me.ToolStripSourceViewSimple})
        Me.ContextSourceView.Name = "ContextSourceSort"
        Me.ContextSourceView.ShowCheckMargin = True
        Me.ContextSourceView.ShowImageMargin = False
        Me.ContextSourceView.Size = New System.Drawing.Size(136, 48)
        '
        'ToolStripSourceViewDetailed
        '
        Me.ToolStripSourceViewDetailed.Name = "ToolStripSourceViewDetailed"
        Me.ToolStripSourceViewDetailed.Size = New System.Drawing.Size(135, 22)
        Me.ToolStripSourceViewDetailed.Text = "Detailed list"
        '
        'ToolStripSourceViewSimple
        '
        Me.ToolStripSourceViewSimple.Name = "ToolStripSourceViewSimple"
        Me.ToolStripSourceViewSimple.Size = New System.Drawing.Size(135, 22)
        Me.ToolStripSourceViewSimple.Text = "Simple list"
        '
        'ContextDestinationView
        '
        Me.ContextDestinationView.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripDestinationViewDetailed, Me.ToolStripDestinationViewSimple})
        Me.ContextDestinationView.Name = "ContextSourceSort"
        Me.ContextDestinationView.ShowCheckMargin = True
        Me.ContextDestinationView.ShowImageMargin = False
        Me.ContextDestinationView.Size = New System.Drawing.Size(136, 48)
        '
        'ToolStripDestinationViewDetailed
        '
        Me.ToolStripDestinationViewDetailed.Name = "ToolStripDestinationViewDetailed"
        Me.ToolStripDestinationViewDetailed.Size = New System.Drawing.Size(135, 22)
        Me.ToolStripDestinationViewDetailed.Text = "Detailed list"
        '
        'ToolStripDestinationViewSimple
        '
        Me.ToolStripDestinationViewSimple.Name = "ToolStripDestinationViewSimple"
        Me.ToolStripDestinationViewSimple.Size = New System.Drawing.Size(135, 22)
        Me.ToolStripDestinationViewSimple.Text = "Simple list"
        '
        'Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoSize = True
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1186, 558)
        Me.Controls.Add(Me.SplitMain)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(800, 518)
        Me.Name = "Main"
        Me.Text = "SymMover"
        Me.PanelMiddleButtons.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.SplitMain.Panel1.ResumeLayout(False)
        Me.SplitMain.Panel2.ResumeLayout(False)
        CType(Me.SplitMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitMain.ResumeLayout(False)
        Me.PanellbDestination.ResumeLayout(False)
        Me.PanellbDestination.PerformLayout()
        Me.PanellbSource.ResumeLayout(False)
        Me.PanellbSource.PerformLayout()
        Me.ContextMove.ResumeLayout(False)
        Me.ContextMoveBack.ResumeLayout(False)
        Me.ContextSourceSort.ResumeLayout(False)
        Me.ContextDestinationSort.ResumeLayout(False)
        Me.ContextSourceView.ResumeLayout(False)
        Me.ContextDestinationView.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbSource As System.Windows.Forms.Label
    Friend WithEvents btnRemove As System.Windows.Forms.Button
    Friend WithEvents btnMove As System.Windows.Forms.Button
    Friend WithEvents btnBack As System.Windows.Forms.Button
    Friend WithEvents btnSettings As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents PanelFolderListSource As System.Windows.Forms.Panel
    Friend WithEvents PanelDriveList As System.Windows.Forms.Panel
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents PanelFolderListDestination As System.Windows.Forms.Panel
    Friend WithEvents PanelMiddleButtons As System.Windows.Forms.Panel
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripProgressBar1 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents lbStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents SplitMain As System.Windows.Forms.SplitContainer
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents PanellbDestination As System.Windows.Forms.Panel
    Friend WithEvents lbDestination As System.Windows.Forms.Label
    Friend WithEvents PanellbSource As System.Windows.Forms.Panel
    Friend WithEvents bgwMove As System.ComponentModel.BackgroundWorker
    Friend WithEvents bgwBack As System.ComponentModel.BackgroundWorker
    Friend WithEvents btnChangeDestination As System.Windows.Forms.Button
    Friend WithEvents bgwUpdate As System.ComponentModel.BackgroundWorker
    Friend WithEvents bgwUpdateCheck As System.ComponentModel.BackgroundWorker
    Friend WithEvents ContextMove As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMoveNormal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMoveKeep As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMoveBack As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripMoveBackNormal As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMoveBackKeep As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnSourceSort As System.Windows.Forms.Button
    Friend WithEvents btnSourceSelect As System.Windows.Forms.Button
    Friend WithEvents btnDestinationSelect As System.Windows.Forms.Button
    Friend WithEvents btnDestinationSort As System.Windows.Forms.Button
    Friend WithEvents ContextSourceSort As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripSourceSortAdded As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSourceSortAlpabetic As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSourceSortSize As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSourceSortSourceDrive As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSourceSortDestinationDrive As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSourceSortStatus As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextDestinationSort As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripDestinationSortAdded As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripDestinationSortAlpabetic As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripDestinationSortSize As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripDestinationSortStatus As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripDestinationSortSourceDrive As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripDestinationSortDestinationDrive As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSourceSortAscending As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSourceSortDescending As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripDestinationSortAscending As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripDestinationSortDescending As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnSourceView As System.Windows.Forms.Button
    Friend WithEvents ContextSourceView As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripSourceViewDetailed As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSourceViewSimple As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextDestinationView As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripDestinationViewDetailed As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripDestinationViewSimple As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnDestinationView As System.Windows.Forms.Button

End Class
