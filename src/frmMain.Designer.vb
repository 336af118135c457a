<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.mnuMain = New System.Windows.Forms.MenuStrip
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PreferencesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem
        Me.First10RecordsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.First100RecordsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.First1000RecordsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AllRecordsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ContentsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ssMain = New System.Windows.Forms.StatusStrip
        Me.ssLabel = New System.Windows.Forms.ToolStripStatusLabel
        Me.ssProgress = New System.Windows.Forms.ToolStripProgressBar
        Me.ssLabelProgress = New System.Windows.Forms.ToolStripStatusLabel
        Me.tabMain = New System.Windows.Forms.TabControl
        Me.tabBackup = New System.Windows.Forms.TabPage
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.chkOverwriteGroup = New System.Windows.Forms.CheckBox
        Me.chkBackUpNonZero = New System.Windows.Forms.CheckBox
        Me.cboBackupDestination = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.btnBackup = New System.Windows.Forms.Button
        Me.btnCancelBackUp = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.grpSourceFile = New System.Windows.Forms.GroupBox
        Me.btnSelectXMLsource = New System.Windows.Forms.Button
        Me.lblSourceXMLfile = New System.Windows.Forms.Label
        Me.grpSourceLibrary = New System.Windows.Forms.GroupBox
        Me.cboSourcePlaylist = New System.Windows.Forms.ComboBox
        Me.cboRatingSource = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.tabRestore = New System.Windows.Forms.TabPage
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.chkOverwrite = New System.Windows.Forms.CheckBox
        Me.chkRestoreNonZero = New System.Windows.Forms.CheckBox
        Me.cboRestoreSource = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.btnRestore = New System.Windows.Forms.Button
        Me.btnCancelRestore = New System.Windows.Forms.Button
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.cboRestoreDestination = New System.Windows.Forms.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.grpRestorePlaylist = New System.Windows.Forms.GroupBox
        Me.cboDestinationPlaylist = New System.Windows.Forms.ComboBox
        Me.grpRestoreXML = New System.Windows.Forms.GroupBox
        Me.btnXMLDestinationFileSelect = New System.Windows.Forms.Button
        Me.lblXMLDestination = New System.Windows.Forms.Label
        Me.tabTools = New System.Windows.Forms.TabPage
        Me.grpDefaultRatings = New System.Windows.Forms.GroupBox
        Me.chkUpdateDefaultRatingCommentTag = New System.Windows.Forms.CheckBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Label10 = New System.Windows.Forms.Label
        Me.stars = New ThirstyCrow.WinForms.Controls.StarRating
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.rbOverwriteAll = New System.Windows.Forms.RadioButton
        Me.rbZeroOnly = New System.Windows.Forms.RadioButton
        Me.btnUpdateDefautlRatings = New System.Windows.Forms.Button
        Me.GroupBox11 = New System.Windows.Forms.GroupBox
        Me.cboDefaultRatingPlaylist = New System.Windows.Forms.ComboBox
        Me.dlgSourceXML = New System.Windows.Forms.OpenFileDialog
        Me.ttMain = New System.Windows.Forms.ToolTip(Me.components)
        Me.dlgDestinationCSV = New System.Windows.Forms.SaveFileDialog
        Me.dlgOpenCSV = New System.Windows.Forms.OpenFileDialog
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.Button3 = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.ComboBox2 = New System.Windows.Forms.ComboBox
        Me.ComboBox3 = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.GroupBox8 = New System.Windows.Forms.GroupBox
        Me.Button4 = New System.Windows.Forms.Button
        Me.Label7 = New System.Windows.Forms.Label
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.ComboBox4 = New System.Windows.Forms.ComboBox
        Me.ComboBox5 = New System.Windows.Forms.ComboBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.mnuMain.SuspendLayout()
        Me.ssMain.SuspendLayout()
        Me.tabMain.SuspendLayout()
        Me.tabBackup.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.grpSourceFile.SuspendLayout()
        Me.grpSourceLibrary.SuspendLayout()
        Me.tabRestore.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.grpRestorePlaylist.SuspendLayout()
        Me.grpRestoreXML.SuspendLayout()
        Me.tabTools.SuspendLayout()
        Me.grpDefaultRatings.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.SuspendLayout()
        '
        'mnuMain
        '
        Me.mnuMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.mnuMain.Location = New System.Drawing.Point(0, 0)
        Me.mnuMain.Name = "mnuMain"
        Me.mnuMain.Size = New System.Drawing.Size(460, 24)
        Me.mnuMain.TabIndex = 0
        Me.mnuMain.Text = "mnuMain"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PreferencesToolStripMenuItem, Me.ToolStripMenuItem3, Me.ToolStripMenuItem2, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(35, 20)
        Me.FileToolStripMenuItem.Text = "&File"
        '
        'PreferencesToolStripMenuItem
        '
        Me.PreferencesToolStripMenuItem.Name = "PreferencesToolStripMenuItem"
        Me.PreferencesToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.PreferencesToolStripMenuItem.Text = "&Preferences"
        Me.PreferencesToolStripMenuItem.Visible = False
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.First10RecordsToolStripMenuItem, Me.First100RecordsToolStripMenuItem, Me.First1000RecordsToolStripMenuItem, Me.AllRecordsToolStripMenuItem})
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(174, 22)
        Me.ToolStripMenuItem3.Text = "View Backup CSV File"
        '
        'First10RecordsToolStripMenuItem
        '
        Me.First10RecordsToolStripMenuItem.Name = "First10RecordsToolStripMenuItem"
        Me.First10RecordsToolStripMenuItem.Size = New System.Drawing.Size(173, 22)
        Me.First10RecordsToolStripMenuItem.Text = "First 10 records..."
        '
        'First100RecordsToolStripMenuItem
        '
        Me.First100RecordsToolStripMenuItem.Name = "First100RecordsToolStripMenuItem"
        Me.First100RecordsToolStripMenuItem.Size = New System.Drawing.Size(173, 22)
        Me.First100RecordsToolStripMenuItem.Text = "First 100 records..."
        '
        'First1000RecordsToolStripMenuItem
        '
        Me.First1000RecordsToolStripMenuItem.Name = "First1000RecordsToolStripMenuItem"
        Me.First1000RecordsToolStripMenuItem.Size = New System.Drawing.Size(173, 22)
        Me.First1000RecordsToolStripMenuItem.Text = "First 1000 records..."
        '
        'AllRecordsToolStripMenuItem
        '
        Me.AllRecordsToolStripMenuItem.Name = "AllRecordsToolStripMenuItem"
        Me.AllRecordsToolStripMenuItem.Size = New System.Drawing.Size(173, 22)
        Me.AllRecordsToolStripMenuItem.Text = "All records..."
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(171, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.ExitToolStripMenuItem.Text = "E&xit"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ContentsToolStripMenuItem, Me.ToolStripMenuItem1, Me.AboutToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(40, 20)
        Me.HelpToolStripMenuItem.Text = "&Help"
        '
        'ContentsToolStripMenuItem
        '
        Me.ContentsToolStripMenuItem.Name = "ContentsToolStripMenuItem"
        Me.ContentsToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.ContentsToolStripMenuItem.Text = "&Contents"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(115, 6)
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(118, 22)
        Me.AboutToolStripMenuItem.Text = "&About"
        '
        'ssMain
        '
        Me.ssMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ssLabel, Me.ssProgress, Me.ssLabelProgress})
        Me.ssMain.Location = New System.Drawing.Point(0, 336)
        Me.ssMain.Name = "ssMain"
        Me.ssMain.Size = New System.Drawing.Size(460, 22)
        Me.ssMain.TabIndex = 1
        Me.ssMain.Text = "ssMain"
        '
        'ssLabel
        '
        Me.ssLabel.Name = "ssLabel"
        Me.ssLabel.Size = New System.Drawing.Size(0, 17)
        '
        'ssProgress
        '
        Me.ssProgress.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ssProgress.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.ssProgress.Name = "ssProgress"
        Me.ssProgress.Size = New System.Drawing.Size(100, 16)
        Me.ssProgress.Visible = False
        '
        'ssLabelProgress
        '
        Me.ssLabelProgress.Name = "ssLabelProgress"
        Me.ssLabelProgress.Size = New System.Drawing.Size(0, 17)
        '
        'tabMain
        '
        Me.tabMain.Controls.Add(Me.tabBackup)
        Me.tabMain.Controls.Add(Me.tabRestore)
        Me.tabMain.Controls.Add(Me.tabTools)
        Me.tabMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabMain.Location = New System.Drawing.Point(0, 24)
        Me.tabMain.Name = "tabMain"
        Me.tabMain.SelectedIndex = 0
        Me.tabMain.Size = New System.Drawing.Size(460, 312)
        Me.tabMain.TabIndex = 2
        '
        'tabBackup
        '
        Me.tabBackup.Controls.Add(Me.GroupBox2)
        Me.tabBackup.Controls.Add(Me.btnBackup)
        Me.tabBackup.Controls.Add(Me.btnCancelBackUp)
        Me.tabBackup.Controls.Add(Me.GroupBox1)
        Me.tabBackup.Location = New System.Drawing.Point(4, 22)
        Me.tabBackup.Name = "tabBackup"
        Me.tabBackup.Padding = New System.Windows.Forms.Padding(3)
        Me.tabBackup.Size = New System.Drawing.Size(452, 286)
        Me.tabBackup.TabIndex = 0
        Me.tabBackup.Text = "Backup Song Ratings"
        Me.tabBackup.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.chkOverwriteGroup)
        Me.GroupBox2.Controls.Add(Me.chkBackUpNonZero)
        Me.GroupBox2.Controls.Add(Me.cboBackupDestination)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 153)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(427, 101)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Song Rating Backup Destination"
        '
        'chkOverwriteGroup
        '
        Me.chkOverwriteGroup.AutoSize = True
        Me.chkOverwriteGroup.Location = New System.Drawing.Point(186, 71)
        Me.chkOverwriteGroup.Name = "chkOverwriteGroup"
        Me.chkOverwriteGroup.Size = New System.Drawing.Size(203, 17)
        Me.chkOverwriteGroup.TabIndex = 8
        Me.chkOverwriteGroup.Text = "Overwrite existing Comment tag rating"
        Me.chkOverwriteGroup.UseVisualStyleBackColor = True
        Me.chkOverwriteGroup.Visible = False
        '
        'chkBackUpNonZero
        '
        Me.chkBackUpNonZero.AutoSize = True
        Me.chkBackUpNonZero.Checked = True
        Me.chkBackUpNonZero.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkBackUpNonZero.Location = New System.Drawing.Point(16, 71)
        Me.chkBackUpNonZero.Name = "chkBackUpNonZero"
        Me.chkBackUpNonZero.Size = New System.Drawing.Size(164, 17)
        Me.chkBackUpNonZero.TabIndex = 6
        Me.chkBackUpNonZero.Text = "Only backup non-zero ratings"
        Me.chkBackUpNonZero.UseVisualStyleBackColor = True
        '
        'cboBackupDestination
        '
        Me.cboBackupDestination.FormattingEnabled = True
        Me.cboBackupDestination.Items.AddRange(New Object() {"Select the backup destination", "Comma Separated File (csv) - spreadsheet editable", "Songs' Comment tag (requires iTunes)"})
        Me.cboBackupDestination.Location = New System.Drawing.Point(16, 38)
        Me.cboBackupDestination.Name = "cboBackupDestination"
        Me.cboBackupDestination.Size = New System.Drawing.Size(386, 21)
        Me.cboBackupDestination.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(13, 22)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(231, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Select where to store the selected song ratings:"
        '
        'btnBackup
        '
        Me.btnBackup.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnBackup.Location = New System.Drawing.Point(362, 260)
        Me.btnBackup.Name = "btnBackup"
        Me.btnBackup.Size = New System.Drawing.Size(73, 23)
        Me.btnBackup.TabIndex = 4
        Me.btnBackup.Text = "Backup!"
        Me.btnBackup.UseVisualStyleBackColor = True
        '
        'btnCancelBackUp
        '
        Me.btnCancelBackUp.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnCancelBackUp.Location = New System.Drawing.Point(8, 260)
        Me.btnCancelBackUp.Name = "btnCancelBackUp"
        Me.btnCancelBackUp.Size = New System.Drawing.Size(75, 23)
        Me.btnCancelBackUp.TabIndex = 5
        Me.btnCancelBackUp.Text = "Cancel"
        Me.btnCancelBackUp.UseVisualStyleBackColor = True
        Me.btnCancelBackUp.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.grpSourceFile)
        Me.GroupBox1.Controls.Add(Me.grpSourceLibrary)
        Me.GroupBox1.Controls.Add(Me.cboRatingSource)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(427, 138)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Song Rating Source"
        '
        'grpSourceFile
        '
        Me.grpSourceFile.Controls.Add(Me.btnSelectXMLsource)
        Me.grpSourceFile.Controls.Add(Me.lblSourceXMLfile)
        Me.grpSourceFile.Location = New System.Drawing.Point(18, 70)
        Me.grpSourceFile.Name = "grpSourceFile"
        Me.grpSourceFile.Size = New System.Drawing.Size(395, 60)
        Me.grpSourceFile.TabIndex = 3
        Me.grpSourceFile.TabStop = False
        Me.grpSourceFile.Text = "Select iTunes Source Library XML File"
        '
        'btnSelectXMLsource
        '
        Me.btnSelectXMLsource.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnSelectXMLsource.Location = New System.Drawing.Point(314, 21)
        Me.btnSelectXMLsource.Name = "btnSelectXMLsource"
        Me.btnSelectXMLsource.Size = New System.Drawing.Size(75, 23)
        Me.btnSelectXMLsource.TabIndex = 1
        Me.btnSelectXMLsource.Text = "Open..."
        Me.btnSelectXMLsource.UseVisualStyleBackColor = True
        '
        'lblSourceXMLfile
        '
        Me.lblSourceXMLfile.Location = New System.Drawing.Point(7, 19)
        Me.lblSourceXMLfile.Name = "lblSourceXMLfile"
        Me.lblSourceXMLfile.Size = New System.Drawing.Size(301, 38)
        Me.lblSourceXMLfile.TabIndex = 0
        Me.lblSourceXMLfile.Text = "<select file>"
        '
        'grpSourceLibrary
        '
        Me.grpSourceLibrary.Controls.Add(Me.cboSourcePlaylist)
        Me.grpSourceLibrary.Location = New System.Drawing.Point(18, 70)
        Me.grpSourceLibrary.Name = "grpSourceLibrary"
        Me.grpSourceLibrary.Size = New System.Drawing.Size(395, 60)
        Me.grpSourceLibrary.TabIndex = 2
        Me.grpSourceLibrary.TabStop = False
        Me.grpSourceLibrary.Text = "Select iTunes Source Libray/Playlist"
        '
        'cboSourcePlaylist
        '
        Me.cboSourcePlaylist.FormattingEnabled = True
        Me.cboSourcePlaylist.Location = New System.Drawing.Point(6, 19)
        Me.cboSourcePlaylist.Name = "cboSourcePlaylist"
        Me.cboSourcePlaylist.Size = New System.Drawing.Size(383, 21)
        Me.cboSourcePlaylist.TabIndex = 0
        '
        'cboRatingSource
        '
        Me.cboRatingSource.FormattingEnabled = True
        Me.cboRatingSource.Items.AddRange(New Object() {"<select location>", "iTunes Playslist/Library (requires iTunes)", "iTunes Library (XML) File", "Songs' Comments tag (requires iTunes)"})
        Me.cboRatingSource.Location = New System.Drawing.Point(18, 42)
        Me.cboRatingSource.Name = "cboRatingSource"
        Me.cboRatingSource.Size = New System.Drawing.Size(384, 21)
        Me.cboRatingSource.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(15, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(213, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Select the ratings to be backed up location:"
        '
        'tabRestore
        '
        Me.tabRestore.Controls.Add(Me.GroupBox3)
        Me.tabRestore.Controls.Add(Me.btnRestore)
        Me.tabRestore.Controls.Add(Me.btnCancelRestore)
        Me.tabRestore.Controls.Add(Me.GroupBox4)
        Me.tabRestore.Location = New System.Drawing.Point(4, 22)
        Me.tabRestore.Name = "tabRestore"
        Me.tabRestore.Padding = New System.Windows.Forms.Padding(3)
        Me.tabRestore.Size = New System.Drawing.Size(452, 286)
        Me.tabRestore.TabIndex = 1
        Me.tabRestore.Text = "Restore Song Ratings"
        Me.tabRestore.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.chkOverwrite)
        Me.GroupBox3.Controls.Add(Me.chkRestoreNonZero)
        Me.GroupBox3.Controls.Add(Me.cboRestoreSource)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Location = New System.Drawing.Point(8, 6)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(427, 101)
        Me.GroupBox3.TabIndex = 3
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Song Rating Restore Source"
        '
        'chkOverwrite
        '
        Me.chkOverwrite.AutoSize = True
        Me.chkOverwrite.Location = New System.Drawing.Point(185, 69)
        Me.chkOverwrite.Name = "chkOverwrite"
        Me.chkOverwrite.Size = New System.Drawing.Size(143, 17)
        Me.chkOverwrite.TabIndex = 7
        Me.chkOverwrite.Text = "Overwrite existing ratings"
        Me.chkOverwrite.UseVisualStyleBackColor = True
        '
        'chkRestoreNonZero
        '
        Me.chkRestoreNonZero.AutoSize = True
        Me.chkRestoreNonZero.Checked = True
        Me.chkRestoreNonZero.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkRestoreNonZero.Location = New System.Drawing.Point(16, 69)
        Me.chkRestoreNonZero.Name = "chkRestoreNonZero"
        Me.chkRestoreNonZero.Size = New System.Drawing.Size(163, 17)
        Me.chkRestoreNonZero.TabIndex = 6
        Me.chkRestoreNonZero.Text = "Restore only non-zero ratings"
        Me.chkRestoreNonZero.UseVisualStyleBackColor = True
        '
        'cboRestoreSource
        '
        Me.cboRestoreSource.FormattingEnabled = True
        Me.cboRestoreSource.Items.AddRange(New Object() {"<select restore source>", "Comma Separated File (csv)", "iTunes XML Library File", "Songs' Comment tag (requires iTunes)"})
        Me.cboRestoreSource.Location = New System.Drawing.Point(16, 38)
        Me.cboRestoreSource.Name = "cboRestoreSource"
        Me.cboRestoreSource.Size = New System.Drawing.Size(386, 21)
        Me.cboRestoreSource.TabIndex = 3
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(13, 22)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(254, 13)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "Select where the backed up song ratings are stored:"
        '
        'btnRestore
        '
        Me.btnRestore.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnRestore.Location = New System.Drawing.Point(363, 260)
        Me.btnRestore.Name = "btnRestore"
        Me.btnRestore.Size = New System.Drawing.Size(72, 23)
        Me.btnRestore.TabIndex = 4
        Me.btnRestore.Text = "Restore!"
        Me.btnRestore.UseVisualStyleBackColor = True
        '
        'btnCancelRestore
        '
        Me.btnCancelRestore.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnCancelRestore.Location = New System.Drawing.Point(8, 260)
        Me.btnCancelRestore.Name = "btnCancelRestore"
        Me.btnCancelRestore.Size = New System.Drawing.Size(75, 23)
        Me.btnCancelRestore.TabIndex = 5
        Me.btnCancelRestore.Text = "Cancel"
        Me.btnCancelRestore.UseVisualStyleBackColor = True
        Me.btnCancelRestore.Visible = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.cboRestoreDestination)
        Me.GroupBox4.Controls.Add(Me.Label8)
        Me.GroupBox4.Controls.Add(Me.grpRestorePlaylist)
        Me.GroupBox4.Controls.Add(Me.grpRestoreXML)
        Me.GroupBox4.Location = New System.Drawing.Point(8, 114)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(427, 138)
        Me.GroupBox4.TabIndex = 2
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Song Rating Restore Destination"
        '
        'cboRestoreDestination
        '
        Me.cboRestoreDestination.FormattingEnabled = True
        Me.cboRestoreDestination.Items.AddRange(New Object() {"Select where the ratings should be imported ", "iTunes Library/Playlist (requires iTunes)"})
        Me.cboRestoreDestination.Location = New System.Drawing.Point(18, 42)
        Me.cboRestoreDestination.Name = "cboRestoreDestination"
        Me.cboRestoreDestination.Size = New System.Drawing.Size(384, 21)
        Me.cboRestoreDestination.TabIndex = 1
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(15, 26)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(243, 13)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Select where the song ratings must be restored to:" & ChrW(13) & ChrW(10)
        '
        'grpRestorePlaylist
        '
        Me.grpRestorePlaylist.Controls.Add(Me.cboDestinationPlaylist)
        Me.grpRestorePlaylist.Location = New System.Drawing.Point(18, 70)
        Me.grpRestorePlaylist.Name = "grpRestorePlaylist"
        Me.grpRestorePlaylist.Size = New System.Drawing.Size(395, 60)
        Me.grpRestorePlaylist.TabIndex = 2
        Me.grpRestorePlaylist.TabStop = False
        Me.grpRestorePlaylist.Text = "Select iTunes Destination Libray/Playlist"
        '
        'cboDestinationPlaylist
        '
        Me.cboDestinationPlaylist.FormattingEnabled = True
        Me.cboDestinationPlaylist.Location = New System.Drawing.Point(6, 19)
        Me.cboDestinationPlaylist.Name = "cboDestinationPlaylist"
        Me.cboDestinationPlaylist.Size = New System.Drawing.Size(378, 21)
        Me.cboDestinationPlaylist.TabIndex = 0
        '
        'grpRestoreXML
        '
        Me.grpRestoreXML.Controls.Add(Me.btnXMLDestinationFileSelect)
        Me.grpRestoreXML.Controls.Add(Me.lblXMLDestination)
        Me.grpRestoreXML.Location = New System.Drawing.Point(18, 70)
        Me.grpRestoreXML.Name = "grpRestoreXML"
        Me.grpRestoreXML.Size = New System.Drawing.Size(395, 60)
        Me.grpRestoreXML.TabIndex = 3
        Me.grpRestoreXML.TabStop = False
        Me.grpRestoreXML.Text = "Select iTunes Destination Library XML File"
        '
        'btnXMLDestinationFileSelect
        '
        Me.btnXMLDestinationFileSelect.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnXMLDestinationFileSelect.Location = New System.Drawing.Point(314, 21)
        Me.btnXMLDestinationFileSelect.Name = "btnXMLDestinationFileSelect"
        Me.btnXMLDestinationFileSelect.Size = New System.Drawing.Size(75, 23)
        Me.btnXMLDestinationFileSelect.TabIndex = 1
        Me.btnXMLDestinationFileSelect.Text = "Open..."
        Me.btnXMLDestinationFileSelect.UseVisualStyleBackColor = True
        '
        'lblXMLDestination
        '
        Me.lblXMLDestination.Location = New System.Drawing.Point(7, 19)
        Me.lblXMLDestination.Name = "lblXMLDestination"
        Me.lblXMLDestination.Size = New System.Drawing.Size(301, 38)
        Me.lblXMLDestination.TabIndex = 0
        Me.lblXMLDestination.Text = "<select file>"
        '
        'tabTools
        '
        Me.tabTools.Controls.Add(Me.grpDefaultRatings)
        Me.tabTools.Location = New System.Drawing.Point(4, 22)
        Me.tabTools.Name = "tabTools"
        Me.tabTools.Padding = New System.Windows.Forms.Padding(3)
        Me.tabTools.Size = New System.Drawing.Size(452, 286)
        Me.tabTools.TabIndex = 2
        Me.tabTools.Text = "Tools"
        Me.tabTools.UseVisualStyleBackColor = True
        '
        'grpDefaultRatings
        '
        Me.grpDefaultRatings.Controls.Add(Me.chkUpdateDefaultRatingCommentTag)
        Me.grpDefaultRatings.Controls.Add(Me.Panel1)
        Me.grpDefaultRatings.Controls.Add(Me.Label12)
        Me.grpDefaultRatings.Controls.Add(Me.Label11)
        Me.grpDefaultRatings.Controls.Add(Me.rbOverwriteAll)
        Me.grpDefaultRatings.Controls.Add(Me.rbZeroOnly)
        Me.grpDefaultRatings.Controls.Add(Me.btnUpdateDefautlRatings)
        Me.grpDefaultRatings.Controls.Add(Me.GroupBox11)
        Me.grpDefaultRatings.Location = New System.Drawing.Point(12, 6)
        Me.grpDefaultRatings.Name = "grpDefaultRatings"
        Me.grpDefaultRatings.Size = New System.Drawing.Size(427, 240)
        Me.grpDefaultRatings.TabIndex = 1
        Me.grpDefaultRatings.TabStop = False
        Me.grpDefaultRatings.Text = "Default Ratings"
        '
        'chkUpdateDefaultRatingCommentTag
        '
        Me.chkUpdateDefaultRatingCommentTag.AutoSize = True
        Me.chkUpdateDefaultRatingCommentTag.Location = New System.Drawing.Point(12, 204)
        Me.chkUpdateDefaultRatingCommentTag.Name = "chkUpdateDefaultRatingCommentTag"
        Me.chkUpdateDefaultRatingCommentTag.Size = New System.Drawing.Size(232, 30)
        Me.chkUpdateDefaultRatingCommentTag.TabIndex = 12
        Me.chkUpdateDefaultRatingCommentTag.Text = "Update comment tag with the default rating." & ChrW(13) & " (not recommended)"
        Me.chkUpdateDefaultRatingCommentTag.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.DimGray
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.stars)
        Me.Panel1.Location = New System.Drawing.Point(12, 56)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(405, 33)
        Me.Panel1.TabIndex = 11
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(3, 7)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(108, 13)
        Me.Label10.TabIndex = 7
        Me.Label10.Text = "Select Default Rating"
        '
        'stars
        '
        Me.stars.BackColor = System.Drawing.Color.DimGray
        Me.stars.ControlLayout = ThirstyCrow.WinForms.Controls.StarRating.Layouts.Horizontal
        Me.stars.Location = New System.Drawing.Point(286, 7)
        Me.stars.Margin = New System.Windows.Forms.Padding(0)
        Me.stars.Name = "stars"
        Me.stars.Padding = New System.Windows.Forms.Padding(1)
        Me.stars.Rating = 0
        Me.stars.Size = New System.Drawing.Size(102, 22)
        Me.stars.TabIndex = 8
        Me.stars.WrapperPanelBorderStyle = System.Windows.Forms.BorderStyle.None
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(12, 37)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(405, 13)
        Me.Label12.TabIndex = 10
        Me.Label12.Text = "Select if existing ratings must be overwritten or only unrated song ratings be up" & _
            "dated."
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(13, 22)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(342, 13)
        Me.Label11.TabIndex = 9
        Me.Label11.Text = "This tool will set all the ratings in the selected library to a default value.  "
        '
        'rbOverwriteAll
        '
        Me.rbOverwriteAll.AutoSize = True
        Me.rbOverwriteAll.Location = New System.Drawing.Point(12, 189)
        Me.rbOverwriteAll.Name = "rbOverwriteAll"
        Me.rbOverwriteAll.Size = New System.Drawing.Size(158, 17)
        Me.rbOverwriteAll.TabIndex = 5
        Me.rbOverwriteAll.Text = "Overwrite all existing ratings."
        Me.rbOverwriteAll.UseVisualStyleBackColor = True
        '
        'rbZeroOnly
        '
        Me.rbZeroOnly.AutoSize = True
        Me.rbZeroOnly.Checked = True
        Me.rbZeroOnly.Location = New System.Drawing.Point(12, 168)
        Me.rbZeroOnly.Name = "rbZeroOnly"
        Me.rbZeroOnly.Size = New System.Drawing.Size(328, 17)
        Me.rbZeroOnly.TabIndex = 4
        Me.rbZeroOnly.TabStop = True
        Me.rbZeroOnly.Text = "Only update unrated and zero rated song ratings (recommended)"
        Me.rbZeroOnly.UseVisualStyleBackColor = True
        '
        'btnUpdateDefautlRatings
        '
        Me.btnUpdateDefautlRatings.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnUpdateDefautlRatings.Location = New System.Drawing.Point(322, 202)
        Me.btnUpdateDefautlRatings.Name = "btnUpdateDefautlRatings"
        Me.btnUpdateDefautlRatings.Size = New System.Drawing.Size(95, 23)
        Me.btnUpdateDefautlRatings.TabIndex = 1
        Me.btnUpdateDefautlRatings.Text = "Update Ratings"
        Me.btnUpdateDefautlRatings.UseVisualStyleBackColor = True
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.cboDefaultRatingPlaylist)
        Me.GroupBox11.Location = New System.Drawing.Point(12, 102)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(405, 60)
        Me.GroupBox11.TabIndex = 2
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Select iTunes Source Libray/Playlist to update"
        '
        'cboDefaultRatingPlaylist
        '
        Me.cboDefaultRatingPlaylist.FormattingEnabled = True
        Me.cboDefaultRatingPlaylist.Location = New System.Drawing.Point(6, 19)
        Me.cboDefaultRatingPlaylist.Name = "cboDefaultRatingPlaylist"
        Me.cboDefaultRatingPlaylist.Size = New System.Drawing.Size(389, 21)
        Me.cboDefaultRatingPlaylist.TabIndex = 0
        '
        'dlgSourceXML
        '
        Me.dlgSourceXML.FileName = "iTunes Music Library.xml"
        Me.dlgSourceXML.Filter = "iTunes Lirbrary File (*.xml)|*.xml"
        Me.dlgSourceXML.Title = "Select iTunes Music Library File (XML)"
        '
        'dlgDestinationCSV
        '
        Me.dlgDestinationCSV.Filter = "Comma Separated File (*.csv)|*.csv"
        '
        'dlgOpenCSV
        '
        Me.dlgOpenCSV.Filter = "Comma Separated File (*.csv)|*.csv"
        Me.dlgOpenCSV.Title = "Select CSV file"
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Checked = True
        Me.CheckBox1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox1.Location = New System.Drawing.Point(22, 69)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(164, 17)
        Me.CheckBox1.TabIndex = 6
        Me.CheckBox1.Text = "Only backup non-zero ratings"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button1.Location = New System.Drawing.Point(246, 65)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 5
        Me.Button1.Text = "Cancel"
        Me.Button1.UseVisualStyleBackColor = True
        Me.Button1.Visible = False
        '
        'Button2
        '
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button2.Location = New System.Drawing.Point(327, 65)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 4
        Me.Button2.Text = "Backup!"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"<select destination>", "Comma Separated File (csv) - can be edited in a spreadsheet application", "Songs' Grouping tag - rating is written to each song's Grouping tag"})
        Me.ComboBox1.Location = New System.Drawing.Point(16, 38)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(386, 21)
        Me.ComboBox1.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(13, 22)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(231, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Select where to store the selected song ratings:"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Button3)
        Me.GroupBox5.Controls.Add(Me.Label4)
        Me.GroupBox5.Location = New System.Drawing.Point(18, 70)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(395, 60)
        Me.GroupBox5.TabIndex = 3
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Select iTunes Source Library XML File"
        '
        'Button3
        '
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button3.Location = New System.Drawing.Point(314, 21)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(75, 23)
        Me.Button3.TabIndex = 1
        Me.Button3.Text = "Open..."
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(7, 19)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(301, 38)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "<select file>"
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.ComboBox2)
        Me.GroupBox6.Location = New System.Drawing.Point(18, 70)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(395, 60)
        Me.GroupBox6.TabIndex = 2
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Select iTunes Source Libray/Playlist"
        '
        'ComboBox2
        '
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Location = New System.Drawing.Point(6, 19)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(383, 21)
        Me.ComboBox2.TabIndex = 0
        '
        'ComboBox3
        '
        Me.ComboBox3.FormattingEnabled = True
        Me.ComboBox3.Items.AddRange(New Object() {"<select location>", "iTunes Playslist/Library", "iTunes Library (XML) File", "Songs' Grouping tag"})
        Me.ComboBox3.Location = New System.Drawing.Point(18, 42)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(213, 21)
        Me.ComboBox3.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(15, 26)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(213, 13)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Select the ratings to be backed up location:"
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.Button4)
        Me.GroupBox8.Controls.Add(Me.Label7)
        Me.GroupBox8.Location = New System.Drawing.Point(18, 70)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(395, 60)
        Me.GroupBox8.TabIndex = 3
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Select iTunes Source Library XML File"
        '
        'Button4
        '
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button4.Location = New System.Drawing.Point(314, 21)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(75, 23)
        Me.Button4.TabIndex = 1
        Me.Button4.Text = "Open..."
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(7, 19)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(301, 38)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "<select file>"
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.ComboBox4)
        Me.GroupBox9.Location = New System.Drawing.Point(18, 70)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(395, 60)
        Me.GroupBox9.TabIndex = 2
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Select iTunes Source Libray/Playlist"
        '
        'ComboBox4
        '
        Me.ComboBox4.FormattingEnabled = True
        Me.ComboBox4.Location = New System.Drawing.Point(6, 19)
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.Size = New System.Drawing.Size(383, 21)
        Me.ComboBox4.TabIndex = 0
        '
        'ComboBox5
        '
        Me.ComboBox5.FormattingEnabled = True
        Me.ComboBox5.Items.AddRange(New Object() {"<select location>", "iTunes Playslist/Library (requires iTunes)", "iTunes Library (XML) File", "Songs' Comments tag (requires iTunes)"})
        Me.ComboBox5.Location = New System.Drawing.Point(18, 42)
        Me.ComboBox5.Name = "ComboBox5"
        Me.ComboBox5.Size = New System.Drawing.Size(384, 21)
        Me.ComboBox5.TabIndex = 1
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(15, 26)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(213, 13)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Select the ratings to be backed up location:"
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(460, 358)
        Me.Controls.Add(Me.tabMain)
        Me.Controls.Add(Me.ssMain)
        Me.Controls.Add(Me.mnuMain)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.mnuMain
        Me.MaximizeBox = False
        Me.Name = "frmMain"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "RatingStar"
        Me.mnuMain.ResumeLayout(False)
        Me.mnuMain.PerformLayout()
        Me.ssMain.ResumeLayout(False)
        Me.ssMain.PerformLayout()
        Me.tabMain.ResumeLayout(False)
        Me.tabBackup.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.grpSourceFile.ResumeLayout(False)
        Me.grpSourceLibrary.ResumeLayout(False)
        Me.tabRestore.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.grpRestorePlaylist.ResumeLayout(False)
        Me.grpRestoreXML.ResumeLayout(False)
        Me.tabTools.ResumeLayout(False)
        Me.grpDefaultRatings.ResumeLayout(False)
        Me.grpDefaultRatings.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents mnuMain As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PreferencesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContentsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ssMain As System.Windows.Forms.StatusStrip
    Friend WithEvents ssLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ssProgress As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents tabMain As System.Windows.Forms.TabControl
    Friend WithEvents tabBackup As System.Windows.Forms.TabPage
    Friend WithEvents tabRestore As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents grpSourceLibrary As System.Windows.Forms.GroupBox
    Friend WithEvents cboRatingSource As System.Windows.Forms.ComboBox
    Friend WithEvents cboSourcePlaylist As System.Windows.Forms.ComboBox
    Friend WithEvents grpSourceFile As System.Windows.Forms.GroupBox
    Friend WithEvents btnSelectXMLsource As System.Windows.Forms.Button
    Friend WithEvents lblSourceXMLfile As System.Windows.Forms.Label
    Friend WithEvents dlgSourceXML As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ttMain As System.Windows.Forms.ToolTip
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cboBackupDestination As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnBackup As System.Windows.Forms.Button
    Friend WithEvents dlgDestinationCSV As System.Windows.Forms.SaveFileDialog
    Friend WithEvents btnCancelBackUp As System.Windows.Forms.Button
    Friend WithEvents ssLabelProgress As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents First10RecordsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents First100RecordsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents First1000RecordsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AllRecordsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents dlgOpenCSV As System.Windows.Forms.OpenFileDialog
    Friend WithEvents chkBackUpNonZero As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents chkRestoreNonZero As System.Windows.Forms.CheckBox
    Friend WithEvents btnCancelRestore As System.Windows.Forms.Button
    Friend WithEvents btnRestore As System.Windows.Forms.Button
    Friend WithEvents cboRestoreSource As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents grpRestoreXML As System.Windows.Forms.GroupBox
    Friend WithEvents btnXMLDestinationFileSelect As System.Windows.Forms.Button
    Friend WithEvents lblXMLDestination As System.Windows.Forms.Label
    Friend WithEvents grpRestorePlaylist As System.Windows.Forms.GroupBox
    Friend WithEvents cboDestinationPlaylist As System.Windows.Forms.ComboBox
    Friend WithEvents cboRestoreDestination As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents chkOverwrite As System.Windows.Forms.CheckBox
    Friend WithEvents chkOverwriteGroup As System.Windows.Forms.CheckBox
    Friend WithEvents tabTools As System.Windows.Forms.TabPage
    Friend WithEvents grpDefaultRatings As System.Windows.Forms.GroupBox
    Friend WithEvents btnUpdateDefautlRatings As System.Windows.Forms.Button
    Friend WithEvents GroupBox11 As System.Windows.Forms.GroupBox
    Friend WithEvents cboDefaultRatingPlaylist As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox8 As System.Windows.Forms.GroupBox
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents ComboBox4 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox5 As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents rbOverwriteAll As System.Windows.Forms.RadioButton
    Friend WithEvents rbZeroOnly As System.Windows.Forms.RadioButton
    Friend WithEvents stars As ThirstyCrow.WinForms.Controls.StarRating
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents chkUpdateDefaultRatingCommentTag As System.Windows.Forms.CheckBox

End Class
