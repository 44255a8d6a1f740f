<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HackoMatic3
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(HackoMatic3))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.MenuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuFileOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuFileSave = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuFileSaveAs = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuFileExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuEditCopy = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuEditPaste = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuEditBW = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuEditTIANTSC = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.MenuEditFlip = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuEmu = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuEmuSelect = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuEmuLaunch = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuHelpReadme = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuHelpAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuSearch = New System.Windows.Forms.ToolStripMenuItem()
        Me.txtSearch = New System.Windows.Forms.ToolStripTextBox()
        Me.ReloadToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatBar = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.lblLoading = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ProgressBar1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.dgv = New System.Windows.Forms.DataGridView()
        Me.lblAddress = New System.Windows.Forms.Label()
        Me.MenuStrip1.SuspendLayout()
        Me.StatBar.SuspendLayout()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuFile, Me.MenuEdit, Me.MenuEmu, Me.MenuHelp, Me.MenuSearch, Me.txtSearch, Me.ReloadToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(387, 25)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'MenuFile
        '
        Me.MenuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuFileOpen, Me.MenuFileSave, Me.MenuFileSaveAs, Me.ToolStripMenuItem1, Me.MenuFileExit})
        Me.MenuFile.Name = "MenuFile"
        Me.MenuFile.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.MenuFile.Size = New System.Drawing.Size(35, 21)
        Me.MenuFile.Text = "&File"
        '
        'MenuFileOpen
        '
        Me.MenuFileOpen.Image = My.Resources.Resources.openHS
        Me.MenuFileOpen.Name = "MenuFileOpen"
        Me.MenuFileOpen.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.MenuFileOpen.Size = New System.Drawing.Size(160, 22)
        Me.MenuFileOpen.Text = "Open"
        '
        'MenuFileSave
        '
        Me.MenuFileSave.Enabled = False
        Me.MenuFileSave.Image = My.Resources.Resources.saveHS
        Me.MenuFileSave.Name = "MenuFileSave"
        Me.MenuFileSave.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.MenuFileSave.Size = New System.Drawing.Size(160, 22)
        Me.MenuFileSave.Text = "Save"
        '
        'MenuFileSaveAs
        '
        Me.MenuFileSaveAs.Enabled = False
        Me.MenuFileSaveAs.Name = "MenuFileSaveAs"
        Me.MenuFileSaveAs.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.MenuFileSaveAs.Size = New System.Drawing.Size(160, 22)
        Me.MenuFileSaveAs.Text = "SaveAs"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(157, 6)
        '
        'MenuFileExit
        '
        Me.MenuFileExit.Name = "MenuFileExit"
        Me.MenuFileExit.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F4), System.Windows.Forms.Keys)
        Me.MenuFileExit.Size = New System.Drawing.Size(160, 22)
        Me.MenuFileExit.Text = "Exit"
        '
        'MenuEdit
        '
        Me.MenuEdit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuEditCopy, Me.MenuEditPaste, Me.ToolStripMenuItem2, Me.MenuEditBW, Me.MenuEditTIANTSC, Me.ToolStripSeparator1, Me.MenuEditFlip})
        Me.MenuEdit.Name = "MenuEdit"
        Me.MenuEdit.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys)
        Me.MenuEdit.Size = New System.Drawing.Size(37, 21)
        Me.MenuEdit.Text = "&Edit"
        '
        'MenuEditCopy
        '
        Me.MenuEditCopy.Enabled = False
        Me.MenuEditCopy.Image = My.Resources.Resources.CopyHS
        Me.MenuEditCopy.Name = "MenuEditCopy"
        Me.MenuEditCopy.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.MenuEditCopy.Size = New System.Drawing.Size(168, 22)
        Me.MenuEditCopy.Text = "Copy"
        '
        'MenuEditPaste
        '
        Me.MenuEditPaste.Enabled = False
        Me.MenuEditPaste.Image = My.Resources.Resources.PasteHS
        Me.MenuEditPaste.Name = "MenuEditPaste"
        Me.MenuEditPaste.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.MenuEditPaste.Size = New System.Drawing.Size(168, 22)
        Me.MenuEditPaste.Text = "Paste"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(165, 6)
        '
        'MenuEditBW
        '
        Me.MenuEditBW.Checked = True
        Me.MenuEditBW.CheckState = System.Windows.Forms.CheckState.Checked
        Me.MenuEditBW.Name = "MenuEditBW"
        Me.MenuEditBW.Size = New System.Drawing.Size(168, 22)
        Me.MenuEditBW.Text = "Display B/W"
        '
        'MenuEditTIANTSC
        '
        Me.MenuEditTIANTSC.Enabled = False
        Me.MenuEditTIANTSC.Image = My.Resources.Resources.ColorHS
        Me.MenuEditTIANTSC.Name = "MenuEditTIANTSC"
        Me.MenuEditTIANTSC.Size = New System.Drawing.Size(168, 22)
        Me.MenuEditTIANTSC.Text = "Open TIA Palette"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(165, 6)
        '
        'MenuEditFlip
        '
        Me.MenuEditFlip.CheckOnClick = True
        Me.MenuEditFlip.Enabled = False
        Me.MenuEditFlip.Name = "MenuEditFlip"
        Me.MenuEditFlip.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.MenuEditFlip.Size = New System.Drawing.Size(168, 22)
        Me.MenuEditFlip.Text = "Flip"
        '
        'MenuEmu
        '
        Me.MenuEmu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuEmuSelect, Me.MenuEmuLaunch})
        Me.MenuEmu.Name = "MenuEmu"
        Me.MenuEmu.Size = New System.Drawing.Size(57, 21)
        Me.MenuEmu.Text = "Emulate"
        '
        'MenuEmuSelect
        '
        Me.MenuEmuSelect.Image = My.Resources.Resources.openHS
        Me.MenuEmuSelect.Name = "MenuEmuSelect"
        Me.MenuEmuSelect.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F5), System.Windows.Forms.Keys)
        Me.MenuEmuSelect.Size = New System.Drawing.Size(158, 22)
        Me.MenuEmuSelect.Text = "Select"
        '
        'MenuEmuLaunch
        '
        Me.MenuEmuLaunch.Enabled = False
        Me.MenuEmuLaunch.Image = My.Resources.Resources.computer
        Me.MenuEmuLaunch.ImageTransparentColor = System.Drawing.Color.Fuchsia
        Me.MenuEmuLaunch.Name = "MenuEmuLaunch"
        Me.MenuEmuLaunch.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.MenuEmuLaunch.Size = New System.Drawing.Size(158, 22)
        Me.MenuEmuLaunch.Text = "Launch"
        '
        'MenuHelp
        '
        Me.MenuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuHelpReadme, Me.MenuHelpAbout})
        Me.MenuHelp.Name = "MenuHelp"
        Me.MenuHelp.Size = New System.Drawing.Size(40, 21)
        Me.MenuHelp.Text = "&Help"
        '
        'MenuHelpReadme
        '
        Me.MenuHelpReadme.Image = My.Resources.Resources.Help
        Me.MenuHelpReadme.ImageTransparentColor = System.Drawing.Color.White
        Me.MenuHelpReadme.Name = "MenuHelpReadme"
        Me.MenuHelpReadme.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.MenuHelpReadme.Size = New System.Drawing.Size(143, 22)
        Me.MenuHelpReadme.Text = "&Readme"
        '
        'MenuHelpAbout
        '
        Me.MenuHelpAbout.Name = "MenuHelpAbout"
        Me.MenuHelpAbout.Size = New System.Drawing.Size(143, 22)
        Me.MenuHelpAbout.Text = "&About"
        '
        'MenuSearch
        '
        Me.MenuSearch.Image = My.Resources.Resources.FindHS
        Me.MenuSearch.Name = "MenuSearch"
        Me.MenuSearch.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me.MenuSearch.ShowShortcutKeys = False
        Me.MenuSearch.Size = New System.Drawing.Size(68, 21)
        Me.MenuSearch.Text = "Search"
        Me.MenuSearch.Visible = False
        '
        'txtSearch
        '
        Me.txtSearch.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.txtSearch.MaxLength = 2
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(40, 21)
        Me.txtSearch.Visible = False
        '
        'ReloadToolStripMenuItem
        '
        Me.ReloadToolStripMenuItem.Image = My.Resources.Resources.RefreshDocViewHS
        Me.ReloadToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Fuchsia
        Me.ReloadToolStripMenuItem.Name = "ReloadToolStripMenuItem"
        Me.ReloadToolStripMenuItem.Size = New System.Drawing.Size(68, 21)
        Me.ReloadToolStripMenuItem.Text = "Reload"
        Me.ReloadToolStripMenuItem.Visible = False
        '
        'StatBar
        '
        Me.StatBar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.ToolStripStatusLabel2, Me.lblLoading, Me.ProgressBar1})
        Me.StatBar.Location = New System.Drawing.Point(0, 364)
        Me.StatBar.Name = "StatBar"
        Me.StatBar.Size = New System.Drawing.Size(387, 22)
        Me.StatBar.TabIndex = 1
        Me.StatBar.Text = "StatBar"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.AutoSize = False
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(80, 17)
        Me.ToolStripStatusLabel1.Text = "(no file)"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.AutoSize = False
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(100, 17)
        Me.ToolStripStatusLabel2.Text = "<CRC>"
        '
        'lblLoading
        '
        Me.lblLoading.Name = "lblLoading"
        Me.lblLoading.Size = New System.Drawing.Size(56, 17)
        Me.lblLoading.Text = "Loading..."
        Me.lblLoading.Visible = False
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(100, 16)
        Me.ProgressBar1.Visible = False
        '
        'dgv
        '
        Me.dgv.AllowUserToAddRows = False
        Me.dgv.AllowUserToDeleteRows = False
        Me.dgv.AllowUserToResizeColumns = False
        Me.dgv.AllowUserToResizeRows = False
        Me.dgv.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgv.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.Disable
        Me.dgv.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.dgv.Location = New System.Drawing.Point(4, 27)
        Me.dgv.MultiSelect = False
        Me.dgv.Name = "dgv"
        Me.dgv.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.dgv.RowTemplate.Height = 20
        Me.dgv.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgv.Size = New System.Drawing.Size(380, 334)
        Me.dgv.TabIndex = 2
        '
        'lblAddress
        '
        Me.lblAddress.AutoSize = True
        Me.lblAddress.BackColor = System.Drawing.Color.Transparent
        Me.lblAddress.Location = New System.Drawing.Point(21, 32)
        Me.lblAddress.Name = "lblAddress"
        Me.lblAddress.Size = New System.Drawing.Size(45, 13)
        Me.lblAddress.TabIndex = 3
        Me.lblAddress.Text = "Address"
        Me.lblAddress.Visible = False
        '
        'HackoMatic3
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(387, 386)
        Me.Controls.Add(Me.lblAddress)
        Me.Controls.Add(Me.dgv)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.StatBar)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MinimumSize = New System.Drawing.Size(395, 420)
        Me.Name = "HackoMatic3"
        Me.Text = "Hack-OMatic III"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.StatBar.ResumeLayout(False)
        Me.StatBar.PerformLayout()
        CType(Me.dgv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents MenuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuFileOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuFileSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuFileSaveAs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuFileExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuEditCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuEditPaste As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuEditFlip As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuEmu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuEmuSelect As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuEmuLaunch As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuHelpReadme As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuHelpAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatBar As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents dgv As System.Windows.Forms.DataGridView
    Friend WithEvents lblLoading As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents MenuEditTIANTSC As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents MenuEditBW As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblAddress As System.Windows.Forms.Label
    Friend WithEvents MenuSearch As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtSearch As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ReloadToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
