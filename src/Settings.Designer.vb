<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Settings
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Settings))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.lbDestinations = New System.Windows.Forms.ListBox()
        Me.btnDestAdd = New System.Windows.Forms.Button()
        Me.btnDestDeafault = New System.Windows.Forms.Button()
        Me.btnDestRemove = New System.Windows.Forms.Button()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.RaBackType0 = New System.Windows.Forms.RadioButton()
        Me.RaBackType1 = New System.Windows.Forms.RadioButton()
        Me.RaBackType2 = New System.Windows.Forms.RadioButton()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.RaMoveType0 = New System.Windows.Forms.RadioButton()
        Me.RaMoveType1 = New System.Windows.Forms.RadioButton()
        Me.RaMoveType2 = New System.Windows.Forms.RadioButton()
        Me.tbMoveExplain = New System.Windows.Forms.Label()
        Me.chkDisplayInGB = New System.Windows.Forms.CheckBox()
        Me.chkUpdateCheck = New System.Windows.Forms.CheckBox()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.btnCleanupDelete = New System.Windows.Forms.Button()
        Me.PanelLoading = New System.Windows.Forms.Panel()
        Me.lbLoading = New System.Windows.Forms.Label()
        Me.twCleanUp = New System.Windows.Forms.TreeView()
        Me.btnCleanupFind = New System.Windows.Forms.Button()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.btnDonate = New System.Windows.Forms.Button()
        Me.wbAbout = New System.Windows.Forms.WebBrowser()
        Me.btnUpdateCheck = New System.Windows.Forms.Button()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.Panel1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.PanelLoading.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.SystemColors.Window
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.TabControl1)
        Me.Panel1.Location = New System.Drawing.Point(-1, -1)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(393, 344)
        Me.Panel1.TabIndex = 2
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(391, 342)
        Me.TabControl1.TabIndex = 10
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.lbDestinations)
        Me.TabPage1.Controls.Add(Me.btnDestAdd)
        Me.TabPage1.Controls.Add(Me.btnDestDeafault)
        Me.TabPage1.Controls.Add(Me.btnDestRemove)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(383, 316)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Destination Folders"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'lbDestinations
        '
        Me.lbDestinations.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbDestinations.FormattingEnabled = True
        Me.lbDestinations.Location = New System.Drawing.Point(9, 10)
        Me.lbDestinations.Name = "lbDestinations"
        Me.lbDestinations.Size = New System.Drawing.Size(365, 264)
        Me.lbDestinations.TabIndex = 4
        '
        'btnDestAdd
        '
        Me.btnDestAdd.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnDestAdd.Image = My.Resources.Resources.Add_16
        Me.btnDestAdd.Location = New System.Drawing.Point(9, 284)
        Me.btnDestAdd.Name = "btnDestAdd"
        Me.btnDestAdd.Size = New System.Drawing.Size(91, 26)
        Me.btnDestAdd.TabIndex = 5
        Me.btnDestAdd.Text = " Add"
        Me.btnDestAdd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnDestAdd.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnDestAdd.UseVisualStyleBackColor = True
        '
        'btnDestDeafault
        '
        Me.btnDestDeafault.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnDestDeafault.Image = My.Resources.Resources.Favorites_16x16
        Me.btnDestDeafault.Location = New System.Drawing.Point(202, 284)
        Me.btnDestDeafault.Name = "btnDestDeafault"
        Me.btnDestDeafault.Size = New System.Drawing.Size(117, 26)
        Me.btnDestDeafault.TabIndex = 7
        Me.btnDestDeafault.Text = " Set as default"
        Me.btnDestDeafault.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnDestDeafault.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnDestDeafault.UseVisualStyleBackColor = True
        '
        'btnDestRemove
        '
        Me.btnDestRemove.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnDestRemove.Image = My.Resources.Resources.Delete_16_2
        Me.btnDestRemove.Location = New System.Drawing.Point(105, 284)
        Me.btnDestRemove.Name = "btnDestRemove"
        Me.btnDestRemove.Size = New System.Drawing.Size(91, 26)
        Me.btnDestRemove.TabIndex = 6
        Me.btnDestRemove.Text = " Remove"
        Me.btnDestRemove.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnDestRemove.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnDestRemove.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.GroupBox1)
        Me.TabPage2.Controls.Add(Me.chkDisplayInGB)
        Me.TabPage2.Controls.Add(Me.chkUpdateCheck)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(383, 316)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Other Settings"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.Panel3)
        Me.GroupBox1.Controls.Add(Me.Panel2)
        Me.GroupBox1.Controls.Add(Me.tbMoveExplain)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 74)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox1.Size = New System.Drawing.Size(365, 168)
        Me.GroupBox1.TabIndex = 9
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Default move action"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Label2)
        Me.Panel3.Controls.Add(Me.RaBackType0)
        Me.Panel3.Controls.Add(Me.RaBackType1)
        Me.Panel3.Controls.Add(Me.RaBackType2)
        Me.Panel3.Location = New System.Drawing.Point(2, 71)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(364, 37)
        Me.Panel3.TabIndex = 10
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(150, 13)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "When moving back to source:"
        '
        'RaBackType0
        '
        Me.RaBackType0.AutoSize = True
        Me.RaBackType0.Location = New System.Drawing.Point(7, 16)
        Me.RaBackType0.Name = "RaBackType0"
        Me.RaBackType0.Size = New System.Drawing.Size(110, 17)
        Me.RaBackType0.TabIndex = 5
        Me.RaBackType0.TabStop = True
        Me.RaBackType0.Text = "Choose each time"
        Me.RaBackType0.UseVisualStyleBackColor = True
        '
        'RaBackType1
        '
        Me.RaBackType1.AutoSize = True
        Me.RaBackType1.Location = New System.Drawing.Point(130, 16)
        Me.RaBackType1.Name = "RaBackType1"
        Me.RaBackType1.Size = New System.Drawing.Size(87, 17)
        Me.RaBackType1.TabIndex = 6
        Me.RaBackType1.TabStop = True
        Me.RaBackType1.Text = "Normal move"
        Me.RaBackType1.UseVisualStyleBackColor = True
        '
        'RaBackType2
        '
        Me.RaBackType2.AutoSize = True
        Me.RaBackType2.Location = New System.Drawing.Point(230, 16)
        Me.RaBackType2.Name = "RaBackType2"
        Me.RaBackType2.Size = New System.Drawing.Size(115, 17)
        Me.RaBackType2.TabIndex = 7
        Me.RaBackType2.TabStop = True
        Me.RaBackType2.Text = "Keep in destination"
        Me.RaBackType2.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.RaMoveType0)
        Me.Panel2.Controls.Add(Me.RaMoveType1)
        Me.Panel2.Controls.Add(Me.RaMoveType2)
        Me.Panel2.Location = New System.Drawing.Point(3, 23)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(364, 40)
        Me.Panel2.TabIndex = 9
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(142, 13)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "When moving to destination:"
        '
        'RaMoveType0
        '
        Me.RaMoveType0.AutoSize = True
        Me.RaMoveType0.Location = New System.Drawing.Point(6, 16)
        Me.RaMoveType0.Name = "RaMoveType0"
        Me.RaMoveType0.Size = New System.Drawing.Size(110, 17)
        Me.RaMoveType0.TabIndex = 0
        Me.RaMoveType0.TabStop = True
        Me.RaMoveType0.Text = "Choose each time"
        Me.RaMoveType0.UseVisualStyleBackColor = True
        '
        'RaMoveType1
        '
        Me.RaMoveType1.AutoSize = True
        Me.RaMoveType1.Location = New System.Drawing.Point(129, 16)
        Me.RaMoveType1.Name = "RaMoveType1"
        Me.RaMoveType1.Size = New System.Drawing.Size(87, 17)
        Me.RaMoveType1.TabIndex = 1
        Me.RaMoveType1.TabStop = True
        Me.RaMoveType1.Text = "Normal move"
        Me.RaMoveType1.UseVisualStyleBackColor = True
        '
        'RaMoveType2
        '
        Me.RaMoveType2.AutoSize = True
        Me.RaMoveType2.Location = New System.Drawing.Point(229, 16)
        Me.RaMoveType2.Name = "RaMoveType2"
        Me.RaMoveType2.Size = New System.Drawing.Size(96, 17)
        Me.RaMoveType2.TabIndex = 2
        Me.RaMoveType2.TabStop = True
        Me.RaMoveType2.Text = "Keep in source"
        Me.RaMoveType2.UseVisualStyleBackColor = True
        '
        'tbMoveExplain
        '
        Me.tbMoveExplain.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbMoveExplain.Location = New System.Drawing.Point(6, 120)
        Me.tbMoveExplain.Name = "tbMoveExplain"
        Me.tbMoveExplain.Size = New System.Drawing.Size(352, 44)
        Me.tbMoveExplain.TabIndex = 3
        Me.tbMoveExplain.Text = "Label1" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "3"
        '
        'chkDisplayInGB
        '
        Me.chkDisplayInGB.AutoSize = True
        Me.chkDisplayInGB.Location = New System.Drawing.Point(8, 18)
        Me.chkDisplayInGB.Name = "chkDisplayInGB"
        Me.chkDisplayInGB.Size = New System.Drawing.Size(226, 17)
        Me.chkDisplayInGB.TabIndex = 3
        Me.chkDisplayInGB.Text = "Display free disk space in GB insted of MB"
        Me.chkDisplayInGB.UseVisualStyleBackColor = True
        '
        'chkUpdateCheck
        '
        Me.chkUpdateCheck.AutoSize = True
        Me.chkUpdateCheck.Location = New System.Drawing.Point(8, 41)
        Me.chkUpdateCheck.Name = "chkUpdateCheck"
        Me.chkUpdateCheck.Size = New System.Drawing.Size(239, 17)
        Me.chkUpdateCheck.TabIndex = 8
        Me.chkUpdateCheck.Text = "Automatically check for update during startup"
        Me.chkUpdateCheck.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.btnCleanupDelete)
        Me.TabPage4.Controls.Add(Me.PanelLoading)
        Me.TabPage4.Controls.Add(Me.twCleanUp)
        Me.TabPage4.Controls.Add(Me.btnCleanupFind)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(383, 316)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Clean up"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'btnCleanupDelete
        '
        Me.btnCleanupDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCleanupDelete.Enabled = False
        Me.btnCleanupDelete.Image = My.Resources.Resources.delete_16
        Me.btnCleanupDelete.Location = New System.Drawing.Point(184, 284)
        Me.btnCleanupDelete.Name = "btnCleanupDelete"
        Me.btnCleanupDelete.Size = New System.Drawing.Size(169, 26)
        Me.btnCleanupDelete.TabIndex = 13
        Me.btnCleanupDelete.Text = " Delete selected folders"
        Me.btnCleanupDelete.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCleanupDelete.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnCleanupDelete.UseVisualStyleBackColor = True
        '
        'PanelLoading
        '
        Me.PanelLoading.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PanelLoading.BackColor = System.Drawing.Color.WhiteSmoke
        Me.PanelLoading.Controls.Add(Me.lbLoading)
        Me.PanelLoading.Location = New System.Drawing.Point(39, 93)
        Me.PanelLoading.Name = "PanelLoading"
        Me.PanelLoading.Size = New System.Drawing.Size(305, 61)
        Me.PanelLoading.TabIndex = 12
        Me.PanelLoading.Visible = False
        '
        'lbLoading
        '
        Me.lbLoading.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbLoading.AutoSize = True
        Me.lbLoading.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbLoading.Location = New System.Drawing.Point(13, 20)
        Me.lbLoading.Name = "lbLoading"
        Me.lbLoading.Size = New System.Drawing.Size(148, 18)
        Me.lbLoading.TabIndex = 0
        Me.lbLoading.Text = "Loading - Please wait"
        Me.lbLoading.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'twCleanUp
        '
        Me.twCleanUp.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.twCleanUp.CheckBoxes = True
        Me.twCleanUp.FullRowSelect = True
        Me.twCleanUp.Location = New System.Drawing.Point(9, 10)
        Me.twCleanUp.Name = "twCleanUp"
        Me.twCleanUp.Size = New System.Drawing.Size(365, 264)
        Me.twCleanUp.TabIndex = 11
        '
        'btnCleanupFind
        '
        Me.btnCleanupFind.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCleanupFind.Image = My.Resources.Resources.Search_16x16
        Me.btnCleanupFind.Location = New System.Drawing.Point(9, 284)
        Me.btnCleanupFind.Name = "btnCleanupFind"
        Me.btnCleanupFind.Size = New System.Drawing.Size(169, 26)
        Me.btnCleanupFind.TabIndex = 10
        Me.btnCleanupFind.Text = " Find folders to delete"
        Me.btnCleanupFind.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCleanupFind.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnCleanupFind.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.btnDonate)
        Me.TabPage3.Controls.Add(Me.wbAbout)
        Me.TabPage3.Controls.Add(Me.btnUpdateCheck)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(383, 316)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "About"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'btnDonate
        '
        Me.btnDonate.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnDonate.Image = My.Resources.Resources.Positive_16x16
        Me.btnDonate.Location = New System.Drawing.Point(232, 284)
        Me.btnDonate.Name = "btnDonate"
        Me.btnDonate.Size = New System.Drawing.Size(141, 26)
        Me.btnDonate.TabIndex = 11
        Me.btnDonate.Text = " Donate"
        Me.btnDonate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnDonate.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnDonate.UseVisualStyleBackColor = True
        '
        'wbAbout
        '
        Me.wbAbout.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.wbAbout.Location = New System.Drawing.Point(0, 0)
        Me.wbAbout.MinimumSize = New System.Drawing.Size(20, 20)
        Me.wbAbout.Name = "wbAbout"
        Me.wbAbout.Size = New System.Drawing.Size(383, 272)
        Me.wbAbout.TabIndex = 10
        '
        'btnUpdateCheck
        '
        Me.btnUpdateCheck.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnUpdateCheck.Image = My.Resources.Resources.Globe_16x16
        Me.btnUpdateCheck.Location = New System.Drawing.Point(9, 284)
        Me.btnUpdateCheck.Name = "btnUpdateCheck"
        Me.btnUpdateCheck.Size = New System.Drawing.Size(217, 26)
        Me.btnUpdateCheck.TabIndex = 9
        Me.btnUpdateCheck.Text = " Check for update now"
        Me.btnUpdateCheck.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnUpdateCheck.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnUpdateCheck.UseVisualStyleBackColor = True
        '
        'FolderBrowserDialog1
        '
        Me.FolderBrowserDialog1.Description = "Select a new destination folder"
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.Image = My.Resources.Resources.Remove_16x16
        Me.btnCancel.Location = New System.Drawing.Point(123, 360)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Padding = New System.Windows.Forms.Padding(2, 0, 0, 0)
        Me.btnCancel.Size = New System.Drawing.Size(124, 30)
        Me.btnCancel.TabIndex = 12
        Me.btnCancel.Text = " Cancel"
        Me.btnCancel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnCancel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnSave.Image = My.Resources.Resources.Check_16x16
        Me.btnSave.Location = New System.Drawing.Point(253, 360)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Padding = New System.Windows.Forms.Padding(2, 0, 0, 0)
        Me.btnSave.Size = New System.Drawing.Size(124, 30)
        Me.btnSave.TabIndex = 11
        Me.btnSave.Text = " Save"
        Me.btnSave.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnSave.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'Settings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(389, 402)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(405, 352)
        Me.Name = "Settings"
        Me.Text = "Settings"
        Me.Panel1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.PanelLoading.ResumeLayout(False)
        Me.PanelLoading.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents chkDisplayInGB As System.Windows.Forms.CheckBox
    Friend WithEvents btnDestDeafault As System.Windows.Forms.Button
    Friend WithEvents btnDestRemove As System.Windows.Forms.Button
    Friend WithEvents btnDestAdd As System.Windows.Forms.Button
    Friend WithEvents lbDestinations As System.Windows.Forms.ListBox
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents btnUpdateCheck As System.Windows.Forms.Button
    Friend WithEvents chkUpdateCheck As System.Windows.Forms.CheckBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents wbAbout As System.Windows.Forms.WebBrowser
    Friend WithEvents btnDonate As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents RaMoveType2 As System.Windows.Forms.RadioButton
    Friend WithEvents RaMoveType1 As System.Windows.Forms.RadioButton
    Friend WithEvents RaMoveType0 As System.Windows.Forms.RadioButton
    Friend WithEvents tbMoveExplain As System.Windows.Forms.Label
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents twCleanUp As System.Windows.Forms.TreeView
    Friend WithEvents btnCleanupFind As System.Windows.Forms.Button
    Friend WithEvents PanelLoading As System.Windows.Forms.Panel
    Friend WithEvents lbLoading As System.Windows.Forms.Label
    Friend WithEvents btnCleanupDelete As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents RaBackType2 As System.Windows.Forms.RadioButton
    Friend WithEvents RaBackType1 As System.Windows.Forms.RadioButton
    Friend WithEvents RaBackType0 As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
End Class
