<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Main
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
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Main))
        Me.mnuMain = New System.Windows.Forms.MenuStrip
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuNew = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuOpen = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuBulk = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuBackup = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuConvertLibraryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuCompact = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuView = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuStatistics = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuOptions = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuContents = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAbout = New System.Windows.Forms.ToolStripMenuItem
        Me.BuyNowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.dgvMain = New System.Windows.Forms.DataGridView
        Me.stsStatus = New System.Windows.Forms.StatusStrip
        Me.lblCount = New System.Windows.Forms.ToolStripStatusLabel
        Me.pnlToolbar = New System.Windows.Forms.Panel
        Me.btnClear = New System.Windows.Forms.Button
        Me.txtSearch = New System.Windows.Forms.TextBox
        Me.cboFilter = New System.Windows.Forms.ComboBox
        Me.cboFilterCat = New System.Windows.Forms.ComboBox
        Me.nudCost = New System.Windows.Forms.NumericUpDown
        Me.nudPages = New System.Windows.Forms.NumericUpDown
        Me.cboPublisher = New System.Windows.Forms.ComboBox
        Me.cboCategory = New System.Windows.Forms.ComboBox
        Me.cboStatus = New System.Windows.Forms.ComboBox
        Me.cboLocation = New System.Windows.Forms.ComboBox
        Me.cboBinding = New System.Windows.Forms.ComboBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.trbRating = New System.Windows.Forms.TrackBar
        Me.txtYear = New System.Windows.Forms.TextBox
        Me.txtDescription = New System.Windows.Forms.TextBox
        Me.txtAuthor = New System.Windows.Forms.TextBox
        Me.txtTitle = New System.Windows.Forms.TextBox
        Me.txtISBN = New System.Windows.Forms.TextBox
        Me.ofdCover = New System.Windows.Forms.OpenFileDialog
        Me.bgw = New System.ComponentModel.BackgroundWorker
        Me.lblWait = New System.Windows.Forms.Label
        Me.ofdOpen = New System.Windows.Forms.OpenFileDialog
        Me.sfdCreateDB = New System.Windows.Forms.SaveFileDialog
        Me.sfdBackup = New System.Windows.Forms.SaveFileDialog
        Me.pnlDetails = New System.Windows.Forms.Panel
        Me.btnISBN = New System.Windows.Forms.Button
        Me.lnkeBook = New System.Windows.Forms.LinkLabel
        Me.picStar1 = New System.Windows.Forms.PictureBox
        Me.lblDelete = New System.Windows.Forms.Label
        Me.lblCancel = New System.Windows.Forms.Label
        Me.lblSave = New System.Windows.Forms.Label
        Me.lblAdd = New System.Windows.Forms.Label
        Me.picRemove = New System.Windows.Forms.PictureBox
        Me.picBrowse = New System.Windows.Forms.PictureBox
        Me.picStar5 = New System.Windows.Forms.PictureBox
        Me.picStar4 = New System.Windows.Forms.PictureBox
        Me.picStar3 = New System.Windows.Forms.PictureBox
        Me.picStar2 = New System.Windows.Forms.PictureBox
        Me.picDelete = New System.Windows.Forms.PictureBox
        Me.picCancel = New System.Windows.Forms.PictureBox
        Me.picSave = New System.Windows.Forms.PictureBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.picAdd = New System.Windows.Forms.PictureBox
        Me.piceBookDel = New System.Windows.Forms.PictureBox
        Me.picBorDel = New System.Windows.Forms.PictureBox
        Me.picPubDel = New System.Windows.Forms.PictureBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.picBorAdd = New System.Windows.Forms.PictureBox
        Me.picCatDel = New System.Windows.Forms.PictureBox
        Me.picCatAdd = New System.Windows.Forms.PictureBox
        Me.picPubAdd = New System.Windows.Forms.PictureBox
        Me.picISBN = New System.Windows.Forms.PictureBox
        Me.nudCopies = New System.Windows.Forms.NumericUpDown
        Me.cboCondition = New System.Windows.Forms.ComboBox
        Me.picCover = New System.Windows.Forms.PictureBox
        Me.tooltip = New System.Windows.Forms.ToolTip(Me.components)
        Me.ofdLocation = New System.Windows.Forms.OpenFileDialog
        Me.dsBooks = New PLM.Books
        Me.ofdConvert = New System.Windows.Forms.OpenFileDialog
        Me.bgTrial = New System.ComponentModel.BackgroundWorker
        Me.imgBig = New System.Windows.Forms.ImageList(Me.components)
        Me.imgSmall = New System.Windows.Forms.ImageList(Me.components)
        Me.mnuMain.SuspendLayout()
        CType(Me.dgvMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.stsStatus.SuspendLayout()
        Me.pnlToolbar.SuspendLayout()
        CType(Me.nudCost, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudPages, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trbRating, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlDetails.SuspendLayout()
        CType(Me.picStar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picRemove, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBrowse, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picStar5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picStar4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picStar3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picStar2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picDelete, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCancel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSave, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picAdd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.piceBookDel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBorDel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPubDel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picBorAdd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCatDel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCatAdd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picPubAdd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picISBN, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nudCopies, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picCover, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dsBooks, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'mnuMain
        '
        Me.mnuMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuView, Me.mnuHelp, Me.BuyNowToolStripMenuItem})
        Me.mnuMain.Location = New System.Drawing.Point(0, 0)
        Me.mnuMain.Name = "mnuMain"
        Me.mnuMain.Size = New System.Drawing.Size(892, 24)
        Me.mnuMain.TabIndex = 0
        Me.mnuMain.Text = "MenuStrip1"
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuNew, Me.mnuOpen, Me.ToolStripMenuItem1, Me.mnuBulk, Me.mnuBackup, Me.mnuConvertLibraryToolStripMenuItem, Me.mnuCompact, Me.ToolStripMenuItem2, Me.mnuExit})
        Me.mnuFile.Name = "mnuFile"
        Me.mnuFile.Size = New System.Drawing.Size(35, 20)
        Me.mnuFile.Text = "File"
        '
        'mnuNew
        '
        Me.mnuNew.Image = My.Resources.Resources.book
        Me.mnuNew.Name = "mnuNew"
        Me.mnuNew.Size = New System.Drawing.Size(198, 22)
        Me.mnuNew.Text = "New Library"
        '
        'mnuOpen
        '
        Me.mnuOpen.Image = My.Resources.Resources.openbook
        Me.mnuOpen.Name = "mnuOpen"
        Me.mnuOpen.Size = New System.Drawing.Size(198, 22)
        Me.mnuOpen.Text = "Open Library"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(195, 6)
        '
        'mnuBulk
        '
        Me.mnuBulk.Image = My.Resources.Resources.Computer_File_054
        Me.mnuBulk.Name = "mnuBulk"
        Me.mnuBulk.Size = New System.Drawing.Size(198, 22)
        Me.mnuBulk.Text = "Bulk ISBN"
        '
        'mnuBackup
        '
        Me.mnuBackup.Image = My.Resources.Resources._18_save
        Me.mnuBackup.Name = "mnuBackup"
        Me.mnuBackup.Size = New System.Drawing.Size(198, 22)
        Me.mnuBackup.Text = "Backup Library"
        '
        'mnuConvertLibraryToolStripMenuItem
        '
        Me.mnuConvertLibraryToolStripMenuItem.Image = My.Resources.Resources._18_color
        Me.mnuConvertLibraryToolStripMenuItem.Name = "mnuConvertLibraryToolStripMenuItem"
        Me.mnuConvertLibraryToolStripMenuItem.Size = New System.Drawing.Size(198, 22)
        Me.mnuConvertLibraryToolStripMenuItem.Text = "Convert Old Library"
        '
        'mnuCompact
        '
        Me.mnuCompact.Image = My.Resources.Resources._18_imagecompressor
        Me.mnuCompact.Name = "mnuCompact"
        Me.mnuCompact.Size = New System.Drawing.Size(198, 22)
        Me.mnuCompact.Text = "Compact/Repair Library"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(195, 6)
        '
        'mnuExit
        '
        Me.mnuExit.Name = "mnuExit"
        Me.mnuExit.Size = New System.Drawing.Size(198, 22)
        Me.mnuExit.Text = "Exit"
        '
        'mnuView
        '
        Me.mnuView.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuStatistics, Me.mnuOptions})
        Me.mnuView.Name = "mnuView"
        Me.mnuView.Size = New System.Drawing.Size(41, 20)
        Me.mnuView.Text = "View"
        '
        'mnuStatistics
        '
        Me.mnuStatistics.Image = My.Resources.Resources._18_advicecolumn
        Me.mnuStatistics.Name = "mnuStatistics"
        Me.mnuStatistics.Size = New System.Drawing.Size(128, 22)
        Me.mnuStatistics.Text = "Statistics"
        '
        'mnuOptions
        '
        Me.mnuOptions.Image = My.Resources.Resources._18_integration
        Me.mnuOptions.Name = "mnuOptions"
        Me.mnuOptions.Size = New System.Drawing.Size(128, 22)
        Me.mnuOptions.Text = "Options"
        '
        'mnuHelp
        '
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuContents, Me.mnuAbout})
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Size = New System.Drawing.Size(40, 20)
        Me.mnuHelp.Text = "Help"
        '
        'mnuContents
        '
        Me.mnuContents.Image = My.Resources.Resources._18_userq
        Me.mnuContents.Name = "mnuContents"
        Me.mnuContents.Size = New System.Drawing.Size(129, 22)
        Me.mnuContents.Text = "Contents"
        '
        'mnuAbout
        '
        Me.mnuAbout.Image = My.Resources.Resources._18_testimonial
        Me.mnuAbout.Name = "mnuAbout"
        Me.mnuAbout.Size = New System.Drawing.Size(129, 22)
        Me.mnuAbout.Text = "About"
        '
        'BuyNowToolStripMenuItem
        '
        Me.BuyNowToolStripMenuItem.Name = "BuyNowToolStripMenuItem"
        Me.BuyNowToolStripMenuItem.Size = New System.Drawing.Size(103, 20)
        Me.BuyNowToolStripMenuItem.Text = "$9.99 - Buy Now!"
        '
        'dgvMain
        '
        Me.dgvMain.AllowUserToAddRows = False
        Me.dgvMain.AllowUserToDeleteRows = False
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Info
        Me.dgvMain.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvMain.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.dgvMain.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.dgvMain.BackgroundColor = System.Drawing.SystemColors.Control
        Me.dgvMain.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dgvMain.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvMain.Dock = System.Windows.Forms.DockStyle.Top
        Me.dgvMain.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.dgvMain.Location = New System.Drawing.Point(0, 59)
        Me.dgvMain.Name = "dgvMain"
        Me.dgvMain.ReadOnly = True
        Me.dgvMain.RowHeadersVisible = False
        Me.dgvMain.Size = New System.Drawing.Size(892, 278)
        Me.dgvMain.TabIndex = 12
        '
        'stsStatus
        '
        Me.stsStatus.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblCount})
        Me.stsStatus.Location = New System.Drawing.Point(0, 554)
        Me.stsStatus.Name = "stsStatus"
        Me.stsStatus.Size = New System.Drawing.Size(892, 22)
        Me.stsStatus.TabIndex = 2
        Me.stsStatus.Text = "StatusStrip1"
        '
        'lblCount
        '
        Me.lblCount.Name = "lblCount"
        Me.lblCount.Size = New System.Drawing.Size(39, 17)
        Me.lblCount.Text = "Books:"
        '
        'pnlToolbar
        '
        Me.pnlToolbar.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlToolbar.Controls.Add(Me.btnClear)
        Me.pnlToolbar.Controls.Add(Me.txtSearch)
        Me.pnlToolbar.Controls.Add(Me.cboFilter)
        Me.pnlToolbar.Controls.Add(Me.cboFilterCat)
        Me.pnlToolbar.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlToolbar.Location = New System.Drawing.Point(0, 24)
        Me.pnlToolbar.Name = "pnlToolbar"
        Me.pnlToolbar.Size = New System.Drawing.Size(892, 35)
        Me.pnlToolbar.TabIndex = 11
        '
        'btnClear
        '
        Me.btnClear.Location = New System.Drawing.Point(780, 6)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(55, 21)
        Me.btnClear.TabIndex = 4
        Me.btnClear.Text = "Clear"
        Me.btnClear.UseVisualStyleBackColor = True
        '
        'txtSearch
        '
        Me.txtSearch.Location = New System.Drawing.Point(623, 6)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(151, 20)
        Me.txtSearch.TabIndex = 3
        '
        'cboFilter
        '
        Me.cboFilter.FormattingEnabled = True
        Me.cboFilter.Location = New System.Drawing.Point(158, 6)
        Me.cboFilter.Name = "cboFilter"
        Me.cboFilter.Size = New System.Drawing.Size(149, 21)
        Me.cboFilter.TabIndex = 1
        Me.cboFilter.Text = "Select"
        Me.cboFilter.Visible = False
        '
        'cboFilterCat
        '
        Me.cboFilterCat.FormattingEnabled = True
        Me.cboFilterCat.Items.AddRange(New Object() {"--- Filter Off ---", "Publisher", "Category", "Binding", "Status", "Location/Borrower", "Condition"})
        Me.cboFilterCat.Location = New System.Drawing.Point(3, 6)
        Me.cboFilterCat.Name = "cboFilterCat"
        Me.cboFilterCat.Size = New System.Drawing.Size(149, 21)
        Me.cboFilterCat.TabIndex = 0
        Me.cboFilterCat.Text = "--- Filter Off ---"
        '
        'nudCost
        '
        Me.nudCost.DecimalPlaces = 2
        Me.nudCost.Location = New System.Drawing.Point(519, 158)
        Me.nudCost.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.nudCost.Name = "nudCost"
        Me.nudCost.Size = New System.Drawing.Size(54, 20)
        Me.nudCost.TabIndex = 9
        Me.nudCost.ThousandsSeparator = True
        '
        'nudPages
        '
        Me.nudPages.Location = New System.Drawing.Point(459, 158)
        Me.nudPages.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.nudPages.Name = "nudPages"
        Me.nudPages.Size = New System.Drawing.Size(54, 20)
        Me.nudPages.TabIndex = 8
        Me.nudPages.ThousandsSeparator = True
        '
        'cboPublisher
        '
        Me.cboPublisher.FormattingEnabled = True
        Me.cboPublisher.Location = New System.Drawing.Point(119, 156)
        Me.cboPublisher.Name = "cboPublisher"
        Me.cboPublisher.Size = New System.Drawing.Size(131, 21)
        Me.cboPublisher.TabIndex = 3
        '
        'cboCategory
        '
        Me.cboCategory.FormattingEnabled = True
        Me.cboCategory.Location = New System.Drawing.Point(296, 29)
        Me.cboCategory.Name = "cboCategory"
        Me.cboCategory.Size = New System.Drawing.Size(100, 21)
        Me.cboCategory.TabIndex = 4
        '
        'cboStatus
        '
        Me.cboStatus.FormattingEnabled = True
        Me.cboStatus.Items.AddRange(New Object() {"Not Read", "Read Again", "Finished"})
        Me.cboStatus.Location = New System.Drawing.Point(296, 114)
        Me.cboStatus.Name = "cboStatus"
        Me.cboStatus.Size = New System.Drawing.Size(100, 21)
        Me.cboStatus.TabIndex = 6
        '
        'cboLocation
        '
        Me.cboLocation.FormattingEnabled = True
        Me.cboLocation.Location = New System.Drawing.Point(295, 157)
        Me.cboLocation.Name = "cboLocation"
        Me.cboLocation.Size = New System.Drawing.Size(151, 21)
        Me.cboLocation.TabIndex = 7
        '
        'cboBinding
        '
        Me.cboBinding.FormattingEnabled = True
        Me.cboBinding.Items.AddRange(New Object() {"Paperback", "Hardcover", "e-Book"})
        Me.cboBinding.Location = New System.Drawing.Point(296, 72)
        Me.cboBinding.Name = "cboBinding"
        Me.cboBinding.Size = New System.Drawing.Size(100, 21)
        Me.cboBinding.TabIndex = 5
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(292, 142)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(95, 13)
        Me.Label12.TabIndex = 30
        Me.Label12.Text = "Location/Borrower"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(408, 56)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(38, 13)
        Me.Label8.TabIndex = 31
        Me.Label8.Text = "Rating"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(9, 12)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(35, 13)
        Me.Label11.TabIndex = 32
        Me.Label11.Text = "Cover"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(117, 142)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(50, 13)
        Me.Label4.TabIndex = 21
        Me.Label4.Text = "Publisher"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(584, 12)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(60, 13)
        Me.Label10.TabIndex = 22
        Me.Label10.Text = "Description"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(292, 99)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(37, 13)
        Me.Label7.TabIndex = 23
        Me.Label7.Text = "Status"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(293, 13)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(49, 13)
        Me.Label6.TabIndex = 18
        Me.Label6.Text = "Category"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(293, 56)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(42, 13)
        Me.Label9.TabIndex = 19
        Me.Label9.Text = "Binding"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(116, 99)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(38, 13)
        Me.Label3.TabIndex = 20
        Me.Label3.Text = "Author"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(456, 142)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(37, 13)
        Me.Label14.TabIndex = 27
        Me.Label14.Text = "Pages"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(516, 142)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(28, 13)
        Me.Label13.TabIndex = 28
        Me.Label13.Text = "Cost"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(253, 141)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(29, 13)
        Me.Label5.TabIndex = 29
        Me.Label5.Text = "Year"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(116, 57)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(27, 13)
        Me.Label2.TabIndex = 24
        Me.Label2.Text = "Title"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(116, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(32, 13)
        Me.Label1.TabIndex = 25
        Me.Label1.Text = "ISBN"
        '
        'trbRating
        '
        Me.trbRating.Location = New System.Drawing.Point(405, 72)
        Me.trbRating.Maximum = 5
        Me.trbRating.Name = "trbRating"
        Me.trbRating.Size = New System.Drawing.Size(108, 45)
        Me.trbRating.TabIndex = 16
        '
        'txtYear
        '
        Me.txtYear.Location = New System.Drawing.Point(256, 157)
        Me.txtYear.MaxLength = 4
        Me.txtYear.Name = "txtYear"
        Me.txtYear.Size = New System.Drawing.Size(33, 20)
        Me.txtYear.TabIndex = 26
        '
        'txtDescription
        '
        Me.txtDescription.Location = New System.Drawing.Point(587, 28)
        Me.txtDescription.Multiline = True
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDescription.Size = New System.Drawing.Size(293, 125)
        Me.txtDescription.TabIndex = 10
        '
        'txtAuthor
        '
        Me.txtAuthor.Location = New System.Drawing.Point(119, 115)
        Me.txtAuthor.Name = "txtAuthor"
        Me.txtAuthor.Size = New System.Drawing.Size(170, 20)
        Me.txtAuthor.TabIndex = 2
        '
        'txtTitle
        '
        Me.txtTitle.Location = New System.Drawing.Point(119, 73)
        Me.txtTitle.Name = "txtTitle"
        Me.txtTitle.Size = New System.Drawing.Size(170, 20)
        Me.txtTitle.TabIndex = 1
        '
        'txtISBN
        '
        Me.txtISBN.Location = New System.Drawing.Point(119, 30)
        Me.txtISBN.Name = "txtISBN"
        Me.txtISBN.Size = New System.Drawing.Size(127, 20)
        Me.txtISBN.TabIndex = 0
        '
        'ofdCover
        '
        Me.ofdCover.Filter = "Cover Images - jpg, gif, bmp|*.jpg;*.gif;*.bmp"
        '
        'lblWait
        '
        Me.lblWait.AutoSize = True
        Me.lblWait.Location = New System.Drawing.Point(176, 12)
        Me.lblWait.Name = "lblWait"
        Me.lblWait.Size = New System.Drawing.Size(70, 13)
        Me.lblWait.TabIndex = 51
        Me.lblWait.Text = "Please wait..."
        Me.lblWait.Visible = False
        '
        'ofdOpen
        '
        Me.ofdOpen.Filter = "Library Database - *.mdb | *.mdb"
        '
        'sfdCreateDB
        '
        Me.sfdCreateDB.CheckPathExists = False
        Me.sfdCreateDB.DefaultExt = "mdb"
        Me.sfdCreateDB.Filter = "Library Database - *.mdb | *.mdb"
        Me.sfdCreateDB.Title = "Create database..."
        '
        'sfdBackup
        '
        Me.sfdBackup.Filter = "Library Database - *.mdb | *.mdb"
        '
        'pnlDetails
        '
        Me.pnlDetails.Controls.Add(Me.btnISBN)
        Me.pnlDetails.Controls.Add(Me.lnkeBook)
        Me.pnlDetails.Controls.Add(Me.picStar1)
        Me.pnlDetails.Controls.Add(Me.lblDelete)
        Me.pnlDetails.Controls.Add(Me.Label11)
        Me.pnlDetails.Controls.Add(Me.lblCancel)
        Me.pnlDetails.Controls.Add(Me.lblSave)
        Me.pnlDetails.Controls.Add(Me.lblAdd)
        Me.pnlDetails.Controls.Add(Me.txtDescription)
        Me.pnlDetails.Controls.Add(Me.picRemove)
        Me.pnlDetails.Controls.Add(Me.picBrowse)
        Me.pnlDetails.Controls.Add(Me.txtISBN)
        Me.pnlDetails.Controls.Add(Me.picStar5)
        Me.pnlDetails.Controls.Add(Me.txtTitle)
        Me.pnlDetails.Controls.Add(Me.picStar4)
        Me.pnlDetails.Controls.Add(Me.txtAuthor)
        Me.pnlDetails.Controls.Add(Me.picStar3)
        Me.pnlDetails.Controls.Add(Me.txtYear)
        Me.pnlDetails.Controls.Add(Me.picStar2)
        Me.pnlDetails.Controls.Add(Me.trbRating)
        Me.pnlDetails.Controls.Add(Me.Label1)
        Me.pnlDetails.Controls.Add(Me.lblWait)
        Me.pnlDetails.Controls.Add(Me.Label2)
        Me.pnlDetails.Controls.Add(Me.picDelete)
        Me.pnlDetails.Controls.Add(Me.Label5)
        Me.pnlDetails.Controls.Add(Me.picCancel)
        Me.pnlDetails.Controls.Add(Me.Label13)
        Me.pnlDetails.Controls.Add(Me.picSave)
        Me.pnlDetails.Controls.Add(Me.Label16)
        Me.pnlDetails.Controls.Add(Me.Label14)
        Me.pnlDetails.Controls.Add(Me.picAdd)
        Me.pnlDetails.Controls.Add(Me.Label3)
        Me.pnlDetails.Controls.Add(Me.piceBookDel)
        Me.pnlDetails.Controls.Add(Me.picBorDel)
        Me.pnlDetails.Controls.Add(Me.Label9)
        Me.pnlDetails.Controls.Add(Me.picPubDel)
        Me.pnlDetails.Controls.Add(Me.Label15)
        Me.pnlDetails.Controls.Add(Me.Label6)
        Me.pnlDetails.Controls.Add(Me.picBorAdd)
        Me.pnlDetails.Controls.Add(Me.Label7)
        Me.pnlDetails.Controls.Add(Me.picCatDel)
        Me.pnlDetails.Controls.Add(Me.Label10)
        Me.pnlDetails.Controls.Add(Me.picCatAdd)
        Me.pnlDetails.Controls.Add(Me.Label4)
        Me.pnlDetails.Controls.Add(Me.picPubAdd)
        Me.pnlDetails.Controls.Add(Me.Label8)
        Me.pnlDetails.Controls.Add(Me.picISBN)
        Me.pnlDetails.Controls.Add(Me.Label12)
        Me.pnlDetails.Controls.Add(Me.nudCost)
        Me.pnlDetails.Controls.Add(Me.cboBinding)
        Me.pnlDetails.Controls.Add(Me.nudCopies)
        Me.pnlDetails.Controls.Add(Me.nudPages)
        Me.pnlDetails.Controls.Add(Me.cboLocation)
        Me.pnlDetails.Controls.Add(Me.cboPublisher)
        Me.pnlDetails.Controls.Add(Me.cboStatus)
        Me.pnlDetails.Controls.Add(Me.cboCondition)
        Me.pnlDetails.Controls.Add(Me.cboCategory)
        Me.pnlDetails.Controls.Add(Me.picCover)
        Me.pnlDetails.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlDetails.Location = New System.Drawing.Point(0, 346)
        Me.pnlDetails.Name = "pnlDetails"
        Me.pnlDetails.Size = New System.Drawing.Size(892, 208)
        Me.pnlDetails.TabIndex = 54
        '
        'btnISBN
        '
        Me.btnISBN.Location = New System.Drawing.Point(252, 28)
        Me.btnISBN.Name = "btnISBN"
        Me.btnISBN.Size = New System.Drawing.Size(0, 0)
        Me.btnISBN.TabIndex = 57
        Me.btnISBN.UseVisualStyleBackColor = True
        '
        'lnkeBook
        '
        Me.lnkeBook.Location = New System.Drawing.Point(296, 184)
        Me.lnkeBook.Name = "lnkeBook"
        Me.lnkeBook.Size = New System.Drawing.Size(114, 16)
        Me.lnkeBook.TabIndex = 56
        Me.lnkeBook.TabStop = True
        Me.lnkeBook.Text = "Browse"
        '
        'picStar1
        '
        Me.picStar1.Location = New System.Drawing.Point(427, 104)
        Me.picStar1.Name = "picStar1"
        Me.picStar1.Size = New System.Drawing.Size(16, 16)
        Me.picStar1.TabIndex = 52
        Me.picStar1.TabStop = False
        '
        'lblDelete
        '
        Me.lblDelete.AutoSize = True
        Me.lblDelete.Font = New System.Drawing.Font("Lucida Console", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDelete.Location = New System.Drawing.Point(718, 192)
        Me.lblDelete.Name = "lblDelete"
        Me.lblDelete.Size = New System.Drawing.Size(47, 11)
        Me.lblDelete.TabIndex = 54
        Me.lblDelete.Text = "Delete"
        '
        'lblCancel
        '
        Me.lblCancel.AutoSize = True
        Me.lblCancel.Font = New System.Drawing.Font("Lucida Console", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCancel.Location = New System.Drawing.Point(672, 192)
        Me.lblCancel.Name = "lblCancel"
        Me.lblCancel.Size = New System.Drawing.Size(47, 11)
        Me.lblCancel.TabIndex = 54
        Me.lblCancel.Text = "Cancel"
        '
        'lblSave
        '
        Me.lblSave.AutoSize = True
        Me.lblSave.Font = New System.Drawing.Font("Lucida Console", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSave.Location = New System.Drawing.Point(633, 192)
        Me.lblSave.Name = "lblSave"
        Me.lblSave.Size = New System.Drawing.Size(33, 11)
        Me.lblSave.TabIndex = 54
        Me.lblSave.Text = "Save"
        '
        'lblAdd
        '
        Me.lblAdd.AutoSize = True
        Me.lblAdd.Font = New System.Drawing.Font("Lucida Console", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAdd.Location = New System.Drawing.Point(590, 192)
        Me.lblAdd.Name = "lblAdd"
        Me.lblAdd.Size = New System.Drawing.Size(26, 11)
        Me.lblAdd.TabIndex = 54
        Me.lblAdd.Text = "Add"
        '
        'picRemove
        '
        Me.picRemove.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picRemove.Location = New System.Drawing.Point(60, 168)
        Me.picRemove.Name = "picRemove"
        Me.picRemove.Size = New System.Drawing.Size(16, 16)
        Me.picRemove.TabIndex = 53
        Me.picRemove.TabStop = False
        '
        'picBrowse
        '
        Me.picBrowse.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picBrowse.Location = New System.Drawing.Point(36, 168)
        Me.picBrowse.Name = "picBrowse"
        Me.picBrowse.Size = New System.Drawing.Size(16, 16)
        Me.picBrowse.TabIndex = 53
        Me.picBrowse.TabStop = False
        '
        'picStar5
        '
        Me.picStar5.Location = New System.Drawing.Point(491, 104)
        Me.picStar5.Name = "picStar5"
        Me.picStar5.Size = New System.Drawing.Size(16, 16)
        Me.picStar5.TabIndex = 52
        Me.picStar5.TabStop = False
        '
        'picStar4
        '
        Me.picStar4.Location = New System.Drawing.Point(475, 104)
        Me.picStar4.Name = "picStar4"
        Me.picStar4.Size = New System.Drawing.Size(16, 16)
        Me.picStar4.TabIndex = 52
        Me.picStar4.TabStop = False
        '
        'picStar3
        '
        Me.picStar3.Location = New System.Drawing.Point(459, 104)
        Me.picStar3.Name = "picStar3"
        Me.picStar3.Size = New System.Drawing.Size(16, 16)
        Me.picStar3.TabIndex = 52
        Me.picStar3.TabStop = False
        '
        'picStar2
        '
        Me.picStar2.Location = New System.Drawing.Point(443, 104)
        Me.picStar2.Name = "picStar2"
        Me.picStar2.Size = New System.Drawing.Size(16, 16)
        Me.picStar2.TabIndex = 52
        Me.picStar2.TabStop = False
        '
        'picDelete
        '
        Me.picDelete.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picDelete.Location = New System.Drawing.Point(725, 157)
        Me.picDelete.Name = "picDelete"
        Me.picDelete.Size = New System.Drawing.Size(32, 32)
        Me.picDelete.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picDelete.TabIndex = 50
        Me.picDelete.TabStop = False
        '
        'picCancel
        '
        Me.picCancel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picCancel.Location = New System.Drawing.Point(679, 157)
        Me.picCancel.Name = "picCancel"
        Me.picCancel.Size = New System.Drawing.Size(32, 32)
        Me.picCancel.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picCancel.TabIndex = 50
        Me.picCancel.TabStop = False
        '
        'picSave
        '
        Me.picSave.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picSave.Location = New System.Drawing.Point(633, 157)
        Me.picSave.Name = "picSave"
        Me.picSave.Size = New System.Drawing.Size(32, 32)
        Me.picSave.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSave.TabIndex = 50
        Me.picSave.TabStop = False
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(516, 12)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(39, 13)
        Me.Label16.TabIndex = 27
        Me.Label16.Text = "Copies"
        '
        'picAdd
        '
        Me.picAdd.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picAdd.Location = New System.Drawing.Point(587, 157)
        Me.picAdd.Name = "picAdd"
        Me.picAdd.Size = New System.Drawing.Size(32, 32)
        Me.picAdd.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picAdd.TabIndex = 50
        Me.picAdd.TabStop = False
        Me.picAdd.Tag = "Add"
        '
        'piceBookDel
        '
        Me.piceBookDel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.piceBookDel.Location = New System.Drawing.Point(411, 184)
        Me.piceBookDel.Name = "piceBookDel"
        Me.piceBookDel.Size = New System.Drawing.Size(16, 16)
        Me.piceBookDel.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.piceBookDel.TabIndex = 49
        Me.piceBookDel.TabStop = False
        '
        'picBorDel
        '
        Me.picBorDel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picBorDel.Location = New System.Drawing.Point(411, 138)
        Me.picBorDel.Name = "picBorDel"
        Me.picBorDel.Size = New System.Drawing.Size(16, 16)
        Me.picBorDel.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picBorDel.TabIndex = 49
        Me.picBorDel.TabStop = False
        '
        'picPubDel
        '
        Me.picPubDel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picPubDel.Location = New System.Drawing.Point(190, 140)
        Me.picPubDel.Name = "picPubDel"
        Me.picPubDel.Size = New System.Drawing.Size(16, 16)
        Me.picPubDel.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picPubDel.TabIndex = 49
        Me.picPubDel.TabStop = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(399, 12)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(51, 13)
        Me.Label15.TabIndex = 18
        Me.Label15.Text = "Condition"
        '
        'picBorAdd
        '
        Me.picBorAdd.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picBorAdd.Location = New System.Drawing.Point(394, 138)
        Me.picBorAdd.Name = "picBorAdd"
        Me.picBorAdd.Size = New System.Drawing.Size(16, 16)
        Me.picBorAdd.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picBorAdd.TabIndex = 49
        Me.picBorAdd.TabStop = False
        '
        'picCatDel
        '
        Me.picCatDel.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picCatDel.Location = New System.Drawing.Point(365, 11)
        Me.picCatDel.Name = "picCatDel"
        Me.picCatDel.Size = New System.Drawing.Size(16, 16)
        Me.picCatDel.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picCatDel.TabIndex = 49
        Me.picCatDel.TabStop = False
        '
        'picCatAdd
        '
        Me.picCatAdd.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picCatAdd.Location = New System.Drawing.Point(348, 11)
        Me.picCatAdd.Name = "picCatAdd"
        Me.picCatAdd.Size = New System.Drawing.Size(16, 16)
        Me.picCatAdd.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picCatAdd.TabIndex = 49
        Me.picCatAdd.TabStop = False
        '
        'picPubAdd
        '
        Me.picPubAdd.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picPubAdd.Location = New System.Drawing.Point(173, 140)
        Me.picPubAdd.Name = "picPubAdd"
        Me.picPubAdd.Size = New System.Drawing.Size(16, 16)
        Me.picPubAdd.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picPubAdd.TabIndex = 49
        Me.picPubAdd.TabStop = False
        '
        'picISBN
        '
        Me.picISBN.Cursor = System.Windows.Forms.Cursors.Hand
        Me.picISBN.Location = New System.Drawing.Point(154, 11)
        Me.picISBN.Name = "picISBN"
        Me.picISBN.Size = New System.Drawing.Size(16, 16)
        Me.picISBN.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picISBN.TabIndex = 49
        Me.picISBN.TabStop = False
        '
        'nudCopies
        '
        Me.nudCopies.Location = New System.Drawing.Point(519, 28)
        Me.nudCopies.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.nudCopies.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudCopies.Name = "nudCopies"
        Me.nudCopies.Size = New System.Drawing.Size(54, 20)
        Me.nudCopies.TabIndex = 8
        Me.nudCopies.ThousandsSeparator = True
        Me.nudCopies.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'cboCondition
        '
        Me.cboCondition.FormattingEnabled = True
        Me.cboCondition.Items.AddRange(New Object() {"Poor", "Fair", "Good", "Excellent"})
        Me.cboCondition.Location = New System.Drawing.Point(402, 28)
        Me.cboCondition.Name = "cboCondition"
        Me.cboCondition.Size = New System.Drawing.Size(100, 21)
        Me.cboCondition.TabIndex = 4
        '
        'picCover
        '
        Me.picCover.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picCover.Location = New System.Drawing.Point(12, 28)
        Me.picCover.Name = "picCover"
        Me.picCover.Size = New System.Drawing.Size(90, 140)
        Me.picCover.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picCover.TabIndex = 13
        Me.picCover.TabStop = False
        '
        'ofdLocation
        '
        Me.ofdLocation.Filter = "Book - doc, pdf, htm, etc.|*.doc;*.pdf;*.htm;*.html;*.odt;*.sxw;*.rtf;*.sdw;*.txt|" & _
            "All files|*.*"
        '
        'dsBooks
        '
        Me.dsBooks.DataSetName = "dsBooks"
        Me.dsBooks.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'ofdConvert
        '
        Me.ofdConvert.Filter = "Library Database|*.mdb|All files|*.*"
        '
        'imgBig
        '
        Me.imgBig.ImageStream = CType(resources.GetObject("imgBig.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgBig.TransparentColor = System.Drawing.Color.Transparent
        Me.imgBig.Images.SetKeyName(0, "disdelete.png")
        Me.imgBig.Images.SetKeyName(1, "dissave.png")
        Me.imgBig.Images.SetKeyName(2, "insert.png")
        Me.imgBig.Images.SetKeyName(3, "minsert.png")
        Me.imgBig.Images.SetKeyName(4, "add.png")
        Me.imgBig.Images.SetKeyName(5, "cancel.png")
        Me.imgBig.Images.SetKeyName(6, "delete.png")
        Me.imgBig.Images.SetKeyName(7, "madd.png")
        Me.imgBig.Images.SetKeyName(8, "mcancel.png")
        Me.imgBig.Images.SetKeyName(9, "mdelete.png")
        Me.imgBig.Images.SetKeyName(10, "msave.png")
        Me.imgBig.Images.SetKeyName(11, "save.png")
        '
        'imgSmall
        '
        Me.imgSmall.ImageStream = CType(resources.GetObject("imgSmall.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgSmall.TransparentColor = System.Drawing.Color.Transparent
        Me.imgSmall.Images.SetKeyName(0, "star.png")
        Me.imgSmall.Images.SetKeyName(1, "misbn.png")
        Me.imgSmall.Images.SetKeyName(2, "delete.png")
        Me.imgSmall.Images.SetKeyName(3, "isbn.png")
        Me.imgSmall.Images.SetKeyName(4, "madd.png")
        Me.imgSmall.Images.SetKeyName(5, "mdelete.png")
        Me.imgSmall.Images.SetKeyName(6, "add.png")
        '
        'Main
        '
        Me.AcceptButton = Me.btnISBN
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(892, 576)
        Me.Controls.Add(Me.pnlDetails)
        Me.Controls.Add(Me.stsStatus)
        Me.Controls.Add(Me.dgvMain)
        Me.Controls.Add(Me.pnlToolbar)
        Me.Controls.Add(Me.mnuMain)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.mnuMain
        Me.Name = "Main"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Personal Library Manager"
        Me.mnuMain.ResumeLayout(False)
        Me.mnuMain.PerformLayout()
        CType(Me.dgvMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.stsStatus.ResumeLayout(False)
        Me.stsStatus.PerformLayout()
        Me.pnlToolbar.ResumeLayout(False)
        Me.pnlToolbar.PerformLayout()
        CType(Me.nudCost, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudPages, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trbRating, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlDetails.ResumeLayout(False)
        Me.pnlDetails.PerformLayout()
        CType(Me.picStar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picRemove, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBrowse, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picStar5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picStar4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picStar3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picStar2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDelete, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCancel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSave, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picAdd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.piceBookDel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBorDel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPubDel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picBorAdd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCatDel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCatAdd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picPubAdd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picISBN, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nudCopies, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picCover, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dsBooks, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents mnuMain As System.Windows.Forms.MenuStrip
    Friend WithEvents dgvMain As System.Windows.Forms.DataGridView
    Friend WithEvents stsStatus As System.Windows.Forms.StatusStrip
    Friend WithEvents pnlToolbar As System.Windows.Forms.Panel
    Friend WithEvents cboFilter As System.Windows.Forms.ComboBox
    Friend WithEvents cboFilterCat As System.Windows.Forms.ComboBox
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuNew As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuBackup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCompact As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuView As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuStatistics As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuContents As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents dsBooks As PLM.Books
    Friend WithEvents nudCost As System.Windows.Forms.NumericUpDown
    Friend WithEvents nudPages As System.Windows.Forms.NumericUpDown
    Friend WithEvents cboPublisher As System.Windows.Forms.ComboBox
    Friend WithEvents cboCategory As System.Windows.Forms.ComboBox
    Friend WithEvents cboStatus As System.Windows.Forms.ComboBox
    Friend WithEvents cboLocation As System.Windows.Forms.ComboBox
    Friend WithEvents cboBinding As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents trbRating As System.Windows.Forms.TrackBar
    Friend WithEvents txtYear As System.Windows.Forms.TextBox
    Friend WithEvents txtDescription As System.Windows.Forms.TextBox
    Friend WithEvents txtAuthor As System.Windows.Forms.TextBox
    Friend WithEvents txtTitle As System.Windows.Forms.TextBox
    Friend WithEvents txtISBN As System.Windows.Forms.TextBox
    Friend WithEvents picCover As System.Windows.Forms.PictureBox
    Friend WithEvents ofdCover As System.Windows.Forms.OpenFileDialog
    Friend WithEvents lblCount As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents picISBN As System.Windows.Forms.PictureBox
    Friend WithEvents picPubAdd As System.Windows.Forms.PictureBox
    Friend WithEvents picCatAdd As System.Windows.Forms.PictureBox
    Friend WithEvents picCatDel As System.Windows.Forms.PictureBox
    Friend WithEvents picBorAdd As System.Windows.Forms.PictureBox
    Friend WithEvents picBorDel As System.Windows.Forms.PictureBox
    Friend WithEvents picPubDel As System.Windows.Forms.PictureBox
    Friend WithEvents picAdd As System.Windows.Forms.PictureBox
    Friend WithEvents picSave As System.Windows.Forms.PictureBox
    Friend WithEvents picCancel As System.Windows.Forms.PictureBox
    Friend WithEvents picDelete As System.Windows.Forms.PictureBox
    Friend WithEvents bgw As System.ComponentModel.BackgroundWorker
    Friend WithEvents lblWait As System.Windows.Forms.Label
    Friend WithEvents ofdOpen As System.Windows.Forms.OpenFileDialog
    Friend WithEvents sfdCreateDB As System.Windows.Forms.SaveFileDialog
    Friend WithEvents sfdBackup As System.Windows.Forms.SaveFileDialog
    Friend WithEvents picStar1 As System.Windows.Forms.PictureBox
    Friend WithEvents picStar2 As System.Windows.Forms.PictureBox
    Friend WithEvents picStar3 As System.Windows.Forms.PictureBox
    Friend WithEvents picStar4 As System.Windows.Forms.PictureBox
    Friend WithEvents picStar5 As System.Windows.Forms.PictureBox
    Friend WithEvents picBrowse As System.Windows.Forms.PictureBox
    Friend WithEvents picRemove As System.Windows.Forms.PictureBox
    Friend WithEvents pnlDetails As System.Windows.Forms.Panel
    Friend WithEvents lblDelete As System.Windows.Forms.Label
    Friend WithEvents lblCancel As System.Windows.Forms.Label
    Friend WithEvents lblSave As System.Windows.Forms.Label
    Friend WithEvents lblAdd As System.Windows.Forms.Label
    Friend WithEvents tooltip As System.Windows.Forms.ToolTip
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents nudCopies As System.Windows.Forms.NumericUpDown
    Friend WithEvents cboCondition As System.Windows.Forms.ComboBox
    Friend WithEvents ofdLocation As System.Windows.Forms.OpenFileDialog
    Friend WithEvents lnkeBook As System.Windows.Forms.LinkLabel
    Friend WithEvents mnuOptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents piceBookDel As System.Windows.Forms.PictureBox
    Friend WithEvents mnuConvertLibraryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ofdConvert As System.Windows.Forms.OpenFileDialog
    Friend WithEvents BuyNowToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents bgTrial As System.ComponentModel.BackgroundWorker
    Friend WithEvents mnuBulk As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnISBN As System.Windows.Forms.Button
    Friend WithEvents imgBig As System.Windows.Forms.ImageList
    Friend WithEvents imgSmall As System.Windows.Forms.ImageList


End Class
