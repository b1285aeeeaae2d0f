Imports ADODB
Imports ADOX
Imports OleDb
Imports System.IO
Imports Microsoft.Win32

Public Class Main
    ''' <summary>
    ''' One BindingSource feeds both the grid and the detail controls, so moving the grid's current
    ''' row moves every bound field with it. Its Filter also decides what BookCount reports.
    ''' </summary>
    Dim bs As New BindingSource
    ''' <summary>
    ''' Used for cover.gif and the help page, so these do not depend on the working directory.
    ''' </summary>
    Public strStartupPath As String = Application.StartupPath ' Traps folder path for Application
    Public strDBLoc As String ' Global variable for database location

#Region "Form Actions"
    ''' <summary>
    '''     Executes on form load. Loads settings, database, and control databindings.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Main_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Started before the rest of the load, so the trial check runs alongside it.
        bgTrial.RunWorkerAsync()
        Try
            ' The lookup and Bulk workers reach the controls only through Invoke, and the trial
            ' worker shows its boxes from its own thread.
            Control.CheckForIllegalCrossThreadCalls = False
            Dim settings As New SettingsFile
            ' settings.xml is looked up in strStartupPath, where SettingsFile writes it. When it is
            ' absent, CreateDB replaces any Library.mdb found there with an empty library before
            ' the default settings are written.
            If Not File.Exists(strStartupPath & "\settings.xml") Then 'Create a new database if no settings are found
                CreateDB(strStartupPath & "\Library.mdb")
                settings.WriteDefault() 'Calls the method to create default minimum settings
            End If
            Dim setarray(1) As String 'Generic string array
            ' LoadSettings must return at least two elements, width at index 0 and height at index
            ' 1; the array declared above is replaced by the returned one.
            setarray = settings.LoadSettings() 'Load the settings into the string array
            ' The settings strings are converted to numbers for the comparison. The form is
            ' maximised only when both the width and the height lie within 100 pixels of the
            ' primary screen. On a 1920x1080 screen, 1850x1000 maximises (1850 > 1820 and 1000 >
            ' 980), but 1850x900 does not.
            If setarray(0) > Screen.PrimaryScreen.Bounds.Width - 100 And setarray(1) > Screen.PrimaryScreen.Bounds.Height - 100 Then 'Maximize form if window size is near the screen size
                Me.WindowState = FormWindowState.Maximized 'Maximize form
            Else
                Me.Size = New Size(setarray(0), setarray(1)) 'Set window size if form is not maximized
            End If
            ' Relies on strDBLoc already holding the library path; this method never assigns it.
            FillDS(strDBLoc)
            bs.DataSource = dsBooks
            bs.DataMember = "tblBooks"
            dgvMain.DataSource = bs
            ' Every column CreateDB defines except Title and Author starts hidden.
            dgvMain.Columns("Description").Visible = False
            If dgvMain.Columns.Contains("Cover") Then dgvMain.Columns("Cover").Visible = False
            dgvMain.Columns("ISBN").Visible = False
            dgvMain.Columns("Year").Visible = False
            dgvMain.Columns("Category").Visible = False
            dgvMain.Columns("Binding").Visible = False
            dgvMain.Columns("Publisher").Visible = False
            dgvMain.Columns("Status").Visible = False
            dgvMain.Columns("Copies").Visible = False
            dgvMain.Columns("Location").Visible = False
            dgvMain.Columns("Condition").Visible = False
            dgvMain.Columns("Rating").Visible = False
            dgvMain.Columns("Pages").Visible = False
            dgvMain.Columns("Cost").Visible = False
            dgvMain.Columns("eBook").Visible = False
            ' Called after the columns are hidden, so whatever display choices it applies are not
            ' overwritten by the lines above.
            settings.LoadMainDisplay()

            'Set databindings
            picCover.DataBindings.Add("Image", bs, "Cover", True)
            txtISBN.DataBindings.Add("Text", bs, "ISBN")
            txtTitle.DataBindings.Add("Text", bs, "Title")
            txtAuthor.DataBindings.Add("Text", bs, "Author")
            cboPublisher.DataBindings.Add("Text", bs, "Publisher")
            txtYear.DataBindings.Add("Text", bs, "Year")
            cboCategory.DataBindings.Add("Text", bs, "Category")
            cboBinding.DataBindings.Add("Text", bs, "Binding")
            ' Pages, Cost and Rating bind with formatting on, so values convert between the
            ' control and the column's numeric type, and show 0 for a book without one.
            nudPages.DataBindings.Add("Text", bs, "Pages", True, DataSourceUpdateMode.OnValidation, 0)
            nudCost.DataBindings.Add("Text", bs, "Cost", True, DataSourceUpdateMode.OnValidation, 0)
            cboStatus.DataBindings.Add("Text", bs, "Status")
            cboLocation.DataBindings.Add("Text", bs, "Location")
            trbRating.DataBindings.Add("Value", bs, "Rating", True, DataSourceUpdateMode.OnValidation, 0)
            txtDescription.DataBindings.Add("Text", bs, "Description")
            cboCondition.DataBindings.Add("Text", bs, "Condition")
            nudCopies.DataBindings.Add("Text", bs, "Copies")
            lnkeBook.DataBindings.Add("Text", bs, "eBook")
            ' A changed value goes to the row at once, as EndEdit does not collect the controls'
            ' values on every host; a value that does not fit the column is not taken. A value put
            ' into a control to show a book is not written back, and the book is put in edit before
            ' a change, so that CancelEdit undoes it.
            For Each b As Binding In bs.CurrencyManager.Bindings
                b.FormattingEnabled = True : b.DataSourceUpdateMode = DataSourceUpdateMode.OnPropertyChanged
                AddHandler b.Format, Sub(s, ev) s.DataSourceUpdateMode = DataSourceUpdateMode.Never
                AddHandler b.BindingComplete, Sub(s, ev) s.DataSourceUpdateMode = DataSourceUpdateMode.OnPropertyChanged
                AddHandler b.Parse, Sub() bs.Current.BeginEdit()
            Next
            ' A book without a cover shows none, as a null is not put into the picture on every host.
            AddHandler picCover.DataBindings("Image").Format, Sub(s, ev) If IsDBNull(ev.Value) Then picCover.Image = Nothing

            'Set pictures on buttons
            picBrowse.Image = imgSmall.Images("add.png")
            picRemove.Image = imgSmall.Images("delete.png")
            picPubAdd.Image = imgSmall.Images("add.png")
            picCatAdd.Image = imgSmall.Images("add.png")
            picBorAdd.Image = imgSmall.Images("add.png")
            picISBN.Image = imgSmall.Images("isbn.png")
            picPubDel.Image = imgSmall.Images("delete.png")
            picCatDel.Image = imgSmall.Images("delete.png")
            picBorDel.Image = imgSmall.Images("delete.png")
            picAdd.Image = imgBig.Images("add.png")
            picSave.Image = imgBig.Images("save.png")
            picDelete.Image = imgBig.Images("delete.png")
            picCancel.Image = imgBig.Images("cancel.png")
            piceBookDel.Image = imgSmall.Images("delete.png")

            ' Add tooltips
            tooltip.SetToolTip(picPubAdd, "Add this publisher to the combobox.")
            tooltip.SetToolTip(picCatAdd, "Add this category to the combobox.")
            tooltip.SetToolTip(picBorAdd, "Add this borrower to the combobox.")
            tooltip.SetToolTip(picPubDel, "Remove this publisher from the combobox.")
            tooltip.SetToolTip(picCatDel, "Remove this category from the combobox.")
            tooltip.SetToolTip(picBorDel, "Remove this borrower from the combobox.")
            tooltip.SetToolTip(picBrowse, "Insert a cover image from your hard drive.")
            tooltip.SetToolTip(picRemove, "Remove the cover image.")
            tooltip.SetToolTip(picISBN, "Retrieve book information from ISBN number.")

            BookCount()
            ' Run once so the eBook delete icon matches the first record's link before any grid
            ' click.
            dgvMain_CellContentClick(sender, e)
            setarray = Nothing
            settings = Nothing
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    '''     Executes before main form closes.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Main_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Not reached when the program ends through End, as in the Exit menu or the trial check.
        SaveSettings()
    End Sub

#End Region
#Region "Create/Convert/Fill/Update DB"
    ''' <summary>
    '''     Creates a new database and replaces if already exist.
    ''' </summary>
    ''' <param name="strDBLoc">Path of the database that you are creating.</param>
    ''' <remarks></remarks>
    Private Function CreateDB(ByVal strDBLoc As String)
        Try
            ' Catalog.Create fails when the file already exists, so any file at this path is
            ' deleted first and its contents are lost.
            If File.Exists(strDBLoc) Then
                File.Delete(strDBLoc)

            End If

            Dim strConnect As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & strDBLoc

            Dim cat As New Catalog
            Dim con As New Connection

            cat.Create(strConnect) 'Create new DB based on connection string
            con.Open(strConnect)
            cat.ActiveConnection = con

            Dim tbl As New Table
            Dim key As New Key

            tbl.Name = "tblBooks"
            ' ParentCatalog must be set before the provider-specific "Nullable" properties below
            ' are read or written; ADOX has no such properties on a detached column.
            tbl.ParentCatalog = cat
            tbl.Columns.Append("Title", ADOX.DataTypeEnum.adVarWChar)
            tbl.Columns.Append("Author", ADOX.DataTypeEnum.adVarWChar)
            tbl.Columns.Append("Publisher", ADOX.DataTypeEnum.adVarWChar)
            ' Every column except Title and Author is made nullable. Those two stay required
            ' because they form the primary key.
            tbl.Columns("Publisher").Properties("Nullable").Value = True
            tbl.Columns.Append("Year", ADOX.DataTypeEnum.adInteger)
            tbl.Columns("Year").Properties("Nullable").Value = True
            tbl.Columns.Append("Category", ADOX.DataTypeEnum.adVarWChar)
            tbl.Columns("Category").Properties("Nullable").Value = True
            tbl.Columns.Append("Binding", ADOX.DataTypeEnum.adVarWChar)
            tbl.Columns("Binding").Properties("Nullable").Value = True
            tbl.Columns.Append("Pages", ADOX.DataTypeEnum.adInteger)
            tbl.Columns("Pages").Properties("Nullable").Value = True
            tbl.Columns.Append("Cost", ADOX.DataTypeEnum.adCurrency)
            tbl.Columns("Cost").Properties("Nullable").Value = True
            tbl.Columns.Append("Status", ADOX.DataTypeEnum.adVarWChar)
            tbl.Columns("Status").Properties("Nullable").Value = True
            tbl.Columns.Append("Rating", ADOX.DataTypeEnum.adInteger)
            tbl.Columns("Rating").Properties("Nullable").Value = True
            tbl.Columns.Append("Location", ADOX.DataTypeEnum.adVarWChar)
            tbl.Columns("Location").Properties("Nullable").Value = True
            tbl.Columns.Append("ISBN", ADOX.DataTypeEnum.adVarWChar)
            tbl.Columns("ISBN").Properties("Nullable").Value = True
            tbl.Columns.Append("Description", ADOX.DataTypeEnum.adLongVarWChar)
            tbl.Columns("Description").Properties("Nullable").Value = True
            tbl.Columns.Append("Cover", ADOX.DataTypeEnum.adLongVarBinary)
            tbl.Columns("Cover").Properties("Nullable").Value = True
            tbl.Columns.Append("Copies", ADOX.DataTypeEnum.adInteger)
            tbl.Columns("Copies").Properties("Nullable").Value = True
            tbl.Columns.Append("Condition", ADOX.DataTypeEnum.adVarWChar)
            tbl.Columns("Condition").Properties("Nullable").Value = True
            tbl.Columns.Append("eBook", ADOX.DataTypeEnum.adVarWChar)
            tbl.Columns("eBook").Properties("Nullable").Value = True

            ' The key is Title plus Author, so two books with the same title and author cannot
            ' both be stored. A second one makes UpdateDB fail and show the provider's message.
            key.Name = "Primary Key"
            key.Type = ADOX.KeyTypeEnum.adKeyPrimary
            key.Columns.Append("Title")
            key.Columns.Append("Author")
            tbl.Keys.Append(key, ADOX.KeyTypeEnum.adKeyPrimary)

            cat.Tables.Append(tbl)
            ' The ADO connection is closed before FillDS opens the same file through OleDb.
            con.Close()
            con = Nothing
            cat = Nothing
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        ' Declared without a return type, so it returns Object; it always returns Nothing.
        Return Nothing
    End Function

    '''<summary>
    '''     Allows you to convert a previously created database to the format used in Personal Library Manager v2.0
    ''' </summary>
    ''' <param name="strDBLoc">Path of the database that you are converting.</param>
    ''' <remarks></remarks>
    Private Sub ConvertDB(ByVal strDBLoc)
        Dim con As New Connection
        Try
            Dim strConnect As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & strDBLoc
            Dim cat As New Catalog
            con.Open(strConnect)

            ' Each ALTER fails if its column already exists, and the first failure jumps to the
            ' Catch. A file that was converted before therefore stops at this line with nothing
            ' changed.
            con.Execute("ALTER TABLE tblBooks ADD COLUMN Condition varchar(255);")
            con.Execute("ALTER TABLE tblBooks ADD COLUMN Copies numeric DEFAULT 1 ;")
            con.Execute("ALTER TABLE tblBooks ADD COLUMN eBook varchar(255) DEFAULT Browse ;")
            ' DEFAULT only covers rows inserted later, so the rows already present are filled
            ' here. "Browse" is the text lnkeBook treats as no e-book file.
            con.Execute("UPDATE tblBooks Set eBook = 'Browse' ;")
            con.Execute("UPDATE tblBooks Set Copies = '1' ;")

            cat.ActiveConnection = con

            Dim tbl1 As Table
            tbl1 = cat.Tables("tblBooks")
            ' The rename goes through ADOX because Jet SQL has no statement to rename a column. It
            ' runs last, so if it fails the columns added above remain.
            tbl1.Columns("Borrowed").Name = "Location"

            con.Close()

            con = Nothing
            cat = Nothing
        Catch ex As Exception
            ' An open connection (State 1, adStateOpen) is closed, so the file is not left open.
            If con.State = 1 Then con.Close()
            MsgBox("Could not convert database. The database may have already been converted.")
            Exit Sub
        End Try
        MsgBox("Database conversion completed successfully.")
    End Sub

    '''<summary>
    '''     Fills the dataset with information from a database.
    ''' </summary>
    '''<param name="strDBLoc">Path of the database to retrieve data.</param>
    '''<remarks></remarks>
    Private Function FillDS(ByVal strDBLoc As String)
        ' The path is quoted so spaces and semicolons in it do not break the connection string.
        Dim cn As OleDbConnection = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;" & "Data Source='" & strDBLoc & "';" _
            & "User Id=admin;" _
            & "Password=;")

        Dim libraryAdap As New BooksTableAdapters.tblBooksTableAdapter
        libraryAdap.Connection = cn
        Try
            cn.Open()
            ' Cleared before Fill so rows from the previously opened library do not stay mixed in
            ' with the new one.
            dsBooks.Clear()
            libraryAdap.Fill(dsBooks.tblBooks)
            cn.Close()
        Catch ex As Exception
            MsgBox("You must open a valid database. If you are using a database created by an older version of Personal Library Manager then you must convert it. " & ex.Message)
        Finally
            ' Runs on success and failure alike, so the connection never stays open on the file.
            cn.Dispose()
            libraryAdap.Dispose()
            cn = Nothing
            libraryAdap = Nothing
        End Try
        Return Nothing
    End Function

    '''<summary>
    '''     Updates a database with changes made to the dataset.
    ''' </summary>
    '''<param name="strDBLoc">Path of the database to update.</param>
    '''<remarks></remarks>
    Private Function UpdateDB(ByVal strDBLoc As String)
        Dim cn As OleDbConnection = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;" & "Data Source='" & strDBLoc & "';" _
            & "User Id=admin;" _
            & "Password=;")

        Dim tableAdapter As New BooksTableAdapters.tblBooksTableAdapter
        tableAdapter.Connection = cn

        Try
            cn.Open()
            ' Writes every pending insert, change and delete in tblBooks. On failure the message
            ' is shown, and rows not yet written keep their pending state for the next call.
            tableAdapter.Update(dsBooks.tblBooks)
            cn.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        cn.Dispose()
        tableAdapter.Dispose()
        cn = Nothing
        tableAdapter = Nothing
        Return Nothing
    End Function

#End Region
#Region "Settings/Bookcount"
    ''' <summary>
    '''     Updates the book count on the lower left hand corner of the main form.
    ''' </summary>
    ''' <remarks></remarks>
    Private Function BookCount()
        Try
            ' Counts rows passing the current filter; 3 matches out of 40 books shows "Books: 3".
            lblCount.Text = "Books: " & bs.Count
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        Return Nothing
    End Function

    ''' <summary>
    '''     Saves application settings.
    ''' </summary>
    ''' <remarks></remarks>
    Private Function SaveSettings()
        Try
            Dim settings As New SettingsFile
            settings.SaveSettings()
            settings = Nothing
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Return Nothing
    End Function
#End Region
#Region "Threaded/Delegate Methods"
    ''' <summary>
    '''     Uses a thread to grab information from online and fills in the book details.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub bgw_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgw.DoWork
        Try
            ' The ISBN, the book and whether it shows a cover are read on the window's thread as the
            ' lookup starts, so that moving to another book meanwhile changes none of them.
            Dim strISBN As String = Nothing
            Dim book As DataRowView = Nothing
            Dim noCover As Boolean
            Me.Invoke(New MethodInvoker(Sub()
                strISBN = txtISBN.Text
                book = bs.Current
                noCover = picCover.Image Is Nothing
            End Sub))
            Dim data As New ISBN
            data.ISBN = strISBN
            data.GetInfo()
            ' A lookup that failed has shown its message and found nothing, so the book's fields are
            ' left as they are.
            If data.Title Is Nothing Then Exit Sub
            ' A cover is downloaded only when the current book has none, so an image the user
            ' chose is kept.
            If noCover Then
                If data.Image <> "" Then
                    Dim c As New Net.WebClient
                    ' The image goes through cover.gif in the startup folder, which each lookup
                    ' overwrites.
                    c.DownloadFile(data.Image, strStartupPath & "\cover.gif")
                    ' The row and the controls are changed on the window's thread: under Mono,
                    ' controls changed from this thread were seen to break the window's painting.
                    Me.Invoke(New MethodInvoker(Sub()
                        ' Needs a current row. Without one this throws, and the Catch shows the
                        ' message that suggests clicking Add first.
                        Dim dr As Books.tblBooksRow = book.Row
                        dr.Cover = My.Computer.FileSystem.ReadAllBytes(strStartupPath & "\cover.gif")
                        ' ResetBindings, as ResetCurrentItem does not redraw the controls on every host.
                        bs.ResetBindings(False)
                    End Sub))
                End If
            End If
            Me.Invoke(New MethodInvoker(Sub()
                ' Back to the book looked up, as the fields below show the current book.
                bs.Position = bs.IndexOf(book)
                txtISBN.Text = strISBN
                ' Title and Author are only filled when empty, since they form the key; the other
                ' fields below are always overwritten.
                If txtTitle.Text = "" Then
                    txtTitle.Text = data.Title
                End If
                If txtAuthor.Text = "" Then
                    txtAuthor.Text = data.Author
                End If
                txtDescription.Text = data.Description
                nudCost.Text = data.Price
                ' A new publisher is added to both lists here but not saved to settings.
                If data.Publisher <> "" Then
                    If cboPublisher.Items.IndexOf(data.Publisher) = -1 Then
                        cboPublisher.Items.Add(data.Publisher)
                        cboFilter.Items.Add(data.Publisher)
                    End If
                    cboPublisher.Text = data.Publisher
                End If
                txtYear.Text = data.Year
                nudPages.Text = data.Pages
                If data.Binding <> "" Then
                    If cboBinding.Items.IndexOf(data.Binding) = -1 Then
                        cboBinding.Text = data.Binding
                    Else
                        cboBinding.Text = ""
                        cboBinding.SelectedText = data.Binding
                    End If
                End If
                bgw.Dispose()
                ' Same bounce as in the Add handler, so that Copies registers a change to 1 after the
                ' lookup fills the other fields.
                nudCopies.Value = 2
                nudCopies.Value = 1
            End Sub))
        Catch ex As Exception
            MsgBox("Could not retrieve information. Possible reasons for this: 1. This ISBN number is not listed, 2. The internet connection is down or interrupted by a firewall, 3. You did not click on the add button before searching by ISBN.")
            Exit Sub
        Finally
            ' Runs even after the Exit Sub in the Catch, so the wait label never stays visible.
            Me.Invoke(New MethodInvoker(Sub() lblWait.Visible = False))
        End Try
    End Sub

#End Region
#Region "YesNo Buttons"
    ''' <summary>
    '''     Adds a new book to the database.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picAdd.Click
        Try
            ' The Tag toggles between "Add" (designer default) and "Insert". The hover handlers
            ' also read it to choose their images.
            Select Case picAdd.Tag
                Case "Add"
                    picAdd.Tag = "Insert"
                    lblAdd.Text = "Insert"
                    ' The label is moved left so the longer text stays centred under the 32-pixel
                    ' button at x 587 (centre 603). "Add" is 26 pixels wide at x 590, centre 603.
                    ' "Insert" has six Lucida Console characters like "Delete", which is 47 pixels
                    ' wide, so at x 580 its centre is about 603.
                    lblAdd.Location = New Point(580, 192)
                    picAdd.Image = imgBig.Images("insert.png")
                    picSave.Image = imgBig.Images("dissave.png")
                    picDelete.Image = imgBig.Images("disdelete.png")
                    ' Save and Delete are disabled while a new row is pending, so only Insert or
                    ' Cancel can finish it.
                    picSave.Enabled = False
                    picDelete.Enabled = False
                    ' Drops any half-finished edit on the current row before a new one is started.
                    bs.CancelEdit()
                    ' The new row is made the current one, which AddNew does not do on every host.
                    bs.Position = bs.IndexOf(bs.AddNew())

                    ' Each control is moved off its default and back again because assigning the
                    ' value a control already shows raises no change. This way every control
                    ' raises a value change, so the new row picks up 1 copy, status "Not Read",
                    ' rating 0, cost 0 and pages 0. nudCopies has a minimum of 1, so it bounces
                    ' through 2 instead of 0.
                    nudCopies.Value = 2
                    nudCopies.Value = 1
                    cboStatus.SelectedIndex = 1
                    cboStatus.SelectedIndex = 0
                    trbRating.Value = 1
                    trbRating.Value = 0
                    nudCost.Value = 1
                    nudCost.Value = 0
                    nudPages.Value = 1
                    nudPages.Value = 0

                    ' The form's AcceptButton is btnISBN, a zero-size button, so pressing Enter
                    ' after typing an ISBN starts the lookup.
                    txtISBN.Focus()
                Case "Insert"
                    ' EndEdit commits the row begun by AddNew into the table; a row still in edit
                    ' is not sent by UpdateDB.
                    bs.EndEdit()
                    UpdateDB(strDBLoc)
                    ' Redraws the grid, which shows a committed new book twice on some hosts.
                    bs.ResetBindings(False)
                    picAdd.Tag = "Add"
                    lblAdd.Text = "Add"
                    lblAdd.Location = New Point(590, 192)
                    picAdd.Image = imgBig.Images("add.png")
                    picSave.Image = imgBig.Images("save.png")
                    picDelete.Image = imgBig.Images("delete.png")
                    picSave.Enabled = True
                    picDelete.Enabled = True
                    BookCount()
            End Select

        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    '''     Saves any changes to a book.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picSave.Click
        Try
            bs.EndEdit()
            UpdateDB(strDBLoc)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    '''     Cancels any changes made to a book.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picCancel.Click
        Try
            ' During an insert this discards the row created by AddNew. Afterwards the buttons are
            ' restored to the Add state. ResetBindings redraws the grid, which keeps showing the
            ' cancelled values on some hosts.
            bs.CancelEdit()
            bs.ResetBindings(False)

            If picAdd.Tag = "Insert" Then
                lblAdd.Text = "Add"
                lblAdd.Location = New Point(590, 192)
                picAdd.Tag = "Add"
                picAdd.Image = imgBig.Images("add.png")
                picSave.Image = imgBig.Images("save.png")
                picDelete.Image = imgBig.Images("delete.png")
                picSave.Enabled = True
                picDelete.Enabled = True

            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    '''     Deletes a book from the database.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picDelete.Click
        If bs.Current IsNot Nothing Then bs.RemoveCurrent()
        UpdateDB(strDBLoc)
    End Sub

    ''' <summary>
    '''     Opens the cover image browse dialog.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picBrowse.Click
        ofdCover.ShowDialog()
    End Sub

    ''' <summary>
    '''     Sets the cover Image to null so that the default image will load.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub btnRemove_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picRemove.Click
        Try
            Dim drv As DataRowView = bs.Current
            Dim dr As Books.tblBooksRow = drv.Row
            ' The cover becomes null in the row, and ResetBindings makes the bound controls
            ' re-read it. The database changes only on Save or Insert.
            dr.SetCoverNull()
            bs.ResetBindings(False)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    '''  <summary>
    '''     Adds the text from a combobox to its item list and saves the application settings.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub btnPublisherAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picPubAdd.Click
        Try
            Dim strAdd As String = cboPublisher.Text
            If strAdd = "" Then
                MsgBox("You must enter a publisher to add it to the dropdown list.")
                Exit Sub
            End If
            ' Entries containing a single quote or parenthesis are refused for these lists.
            If strAdd.IndexOf("'") > -1 Or strAdd.IndexOf("(") > -1 Or strAdd.IndexOf(")") > -1 Then
                MsgBox("Publisher contains invalid characters.")
                Exit Sub
            End If
            ' Only an exact, case-sensitive match counts as a duplicate.
            If cboPublisher.Items.IndexOf(strAdd) <> -1 Then
                MsgBox(strAdd & " is already in the list.")
                Exit Sub
            End If
            cboPublisher.Items.Add(strAdd)
            ' Saved before the filter list is rebuilt through SettingsFile, so the rebuilt list
            ' includes the new entry.
            SaveSettings()
            If cboFilterCat.Text = "Publisher" Then
                Dim settings As New SettingsFile
                cboFilter.Items.Clear()
                settings.LoadPublishers()
                settings = Nothing
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    '''  <summary>
    '''     Adds the text from a combobox to its item list and saves the application settings.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub btnCategoryAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picCatAdd.Click
        Try
            Dim strAdd As String = cboCategory.Text
            If strAdd = "" Then
                MsgBox("You must enter a category to add it to the dropdown list.")
                Exit Sub
            End If
            If strAdd.IndexOf("'") > -1 Or strAdd.IndexOf("(") > -1 Or strAdd.IndexOf(")") > -1 Then
                MsgBox("Category contains invalid characters.")
                Exit Sub
            End If
            If cboCategory.Items.IndexOf(strAdd) <> -1 Then
                MsgBox(strAdd & " is already in the list.")
                Exit Sub
            End If

            cboCategory.Items.Add(strAdd)
            SaveSettings()
            If cboFilterCat.Text = "Category" Then
                Dim settings As New SettingsFile
                cboFilter.Items.Clear()
                settings.LoadCategories()
                settings = Nothing
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    '''  <summary>
    '''     Adds the text from a combobox to its item list and saves the application settings.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub btnBorrowerAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picBorAdd.Click
        Try
            Dim strAdd As String = cboLocation.Text
            If strAdd = "" Then
                MsgBox("You must enter a borrower to add it to the dropdown list.")
                Exit Sub
            End If
            If strAdd.IndexOf("'") > -1 Or strAdd.IndexOf("(") > -1 Or strAdd.IndexOf(")") > -1 Then
                MsgBox("Borrower contains invalid characters.")
                Exit Sub
            End If
            If cboLocation.Items.IndexOf(strAdd) <> -1 Then
                MsgBox(strAdd & " is already in the list.")
                Exit Sub
            End If
            cboLocation.Items.Add(strAdd)
            SaveSettings()
            If cboFilterCat.Text = "Location/Borrower" Then
                Dim settings As New SettingsFile
                cboFilter.Items.Clear()
                settings.LoadLocation()
                settings = Nothing
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    '''  <summary>
    '''     Removes the item from the combobox and saves the application settings.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub btnPublisherRemove_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picPubDel.Click
        Try
            If cboPublisher.Text = "" Then
                Exit Sub
            End If
            ' Only the list entry goes; the text stays in the current book's field.
            cboPublisher.Items.Remove(cboPublisher.Text)
            SaveSettings()
            If cboFilterCat.Text = "Publisher" Then
                cboFilter.Items.Remove(cboPublisher.Text)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    '''  <summary>
    '''     Removes the item from the combobox and saves the application settings.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub btnCategoryRemove_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picCatDel.Click
        Try
            If cboCategory.Text = "" Then
                Exit Sub
            End If
            cboCategory.Items.Remove(cboCategory.Text)
            SaveSettings()
            If cboFilterCat.Text = "Category" Then
                cboFilter.Items.Remove(cboCategory.Text)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    '''  <summary>
    '''     Removes the item from the combobox and saves the application settings.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub btnBorrowedRemove_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picBorDel.Click
        Try
            If cboLocation.Text = "" Then
                Exit Sub
            End If
            cboLocation.Items.Remove(cboLocation.Text)
            SaveSettings()
            If cboFilterCat.Text = "Location/Borrower" Then
                cboFilter.Items.Remove(cboLocation.Text)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    '''     Drops the selection of a list whose text the current book has emptied.
    ''' </summary>
    Private Sub cboList_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPublisher.TextChanged, cboCategory.TextChanged, cboLocation.TextChanged
        ' Mono keeps the old selection when the text is emptied, so choosing that entry again
        ' would change nothing.
        If sender.Text = "" Then sender.SelectedIndex = -1
    End Sub

    Private Sub cboList_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPublisher.SelectedIndexChanged, cboCategory.SelectedIndexChanged, cboLocation.SelectedIndexChanged
        ' Mono raises no TextChanged when the chosen entry is the text shown before it was
        ' emptied, so the book would not get it.
        If sender.SelectedIndex <> -1 Then sender.DataBindings("Text").WriteValue()
    End Sub

    ''' <summary>
    '''     Starts grabbing data for the entered ISBN.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub picISBN_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnISBN.Click, picISBN.Click
        Try
            If txtISBN.Text = "" Then
                MsgBox("Please enter an ISBN number.")
                Exit Sub
            Else
                ' Hyphens and spaces are removed before the lookup, so "978-0 12" becomes
                ' "978012".
                If txtISBN.Text.IndexOf("-") > -1 Or txtISBN.Text.IndexOf(" ") > -1 Then
                    txtISBN.Text = txtISBN.Text.Replace("-", "")
                    txtISBN.Text = txtISBN.Text.Replace(" ", "")
                End If
            End If

            lblWait.Visible = True
            ' RunWorkerAsync throws while a lookup is still running; the Catch below shows that as
            ' a message.
            bgw.RunWorkerAsync()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    '''     Figures out what kind of value the user placed and grabs the correct star for the trackbar value.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub trbRating_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles trbRating.ValueChanged
        Try
            ' The trackbar runs 0 to 5, so these cases cover every value. This handles
            ' ValueChanged, so moving between records also redraws the stars.
            Select Case trbRating.Value
                Case 0
                    picStar1.Image = Nothing
                    picStar2.Image = Nothing
                    picStar3.Image = Nothing
                    picStar4.Image = Nothing
                    picStar5.Image = Nothing
                Case 1
                    picStar1.Image = imgSmall.Images("star.png")
                    picStar2.Image = Nothing
                    picStar3.Image = Nothing
                    picStar4.Image = Nothing
                    picStar5.Image = Nothing
                Case 2
                    picStar1.Image = imgSmall.Images("star.png")
                    picStar2.Image = imgSmall.Images("star.png")
                    picStar3.Image = Nothing
                    picStar4.Image = Nothing
                    picStar5.Image = Nothing
                Case 3
                    picStar1.Image = imgSmall.Images("star.png")
                    picStar2.Image = imgSmall.Images("star.png")
                    picStar3.Image = imgSmall.Images("star.png")
                    picStar4.Image = Nothing
                    picStar5.Image = Nothing
                Case 4
                    picStar1.Image = imgSmall.Images("star.png")
                    picStar2.Image = imgSmall.Images("star.png")
                    picStar3.Image = imgSmall.Images("star.png")
                    picStar4.Image = imgSmall.Images("star.png")
                    picStar5.Image = Nothing
                Case 5
                    picStar1.Image = imgSmall.Images("star.png")
                    picStar2.Image = imgSmall.Images("star.png")
                    picStar3.Image = imgSmall.Images("star.png")
                    picStar4.Image = imgSmall.Images("star.png")
                    picStar5.Image = imgSmall.Images("star.png")
            End Select
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
#End Region
#Region "Other Events"
    ''' <summary>
    '''     Opens up a browse dialog or opens a filepath in the location.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub lnkLocation_click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lnkeBook.Click
        Try
            ' "Browse" means no e-book file is set; any other text is handed to Opener as a
            ' path.
            If lnkeBook.Text = "Browse" Then
                ofdLocation.ShowDialog()
            Else
                Opener.Open(lnkeBook.Text)
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    '''     Resets the link text to browse and hides this delete button.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub piceBookDel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles piceBookDel.Click
        ' Puts back the "Browse" value, and hides the button because there is no longer a file to
        ' remove.
        lnkeBook.Text = "Browse"
        piceBookDel.Visible = False
    End Sub

    '''<summary>
    '''     Loads the selected image into the current book.
    ''' </summary>
    '''<remarks></remarks>
    Private Sub ofdCover_FileOk(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ofdCover.FileOk
        Try
            ' With no current row, the chosen image is ignored.
            If bs.Current Is Nothing Then

            Else
                Dim drv As DataRowView = bs.Current
                Dim dr As Books.tblBooksRow = drv.Row
                ' The file bytes are stored unchanged; the change reaches the database only on
                ' Save or Insert.
                dr.Cover = My.Computer.FileSystem.ReadAllBytes(ofdCover.FileName)
                bs.ResetBindings(False)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    '''     Saves the new path to the settings file and populates the dataset.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ofdOpen_FileOk(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ofdOpen.FileOk
        Try
            ' The path is saved before FillDS, so it stays the library path even if loading it
            ' fails.
            strDBLoc = ofdOpen.FileName
            SaveSettings()
            FillDS(strDBLoc)
            BookCount()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    '''<summary>
    '''     Sets the path for a new database and saves it to the settings file.
    ''' </summary>
    '''<remarks></remarks>
    Private Sub sfdCreateDB_FileOk(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles sfdCreateDB.FileOk
        Try
            strDBLoc = sfdCreateDB.FileName
            ' CreateDB deletes any file already at the chosen path.
            CreateDB(strDBLoc)
            FillDS(strDBLoc)
            SaveSettings()
            BookCount()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    '''     Copies the database to the selected backup location.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub sfdBackup_FileOk(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles sfdBackup.FileOk
        Try
            Dim strBackupLoc As String = sfdBackup.FileName
            ' If the open library file does not exist, nothing is copied.
            If File.Exists(strDBLoc) Then
                ' An existing file at the backup path is overwritten.
                File.Copy(strDBLoc, strBackupLoc, True)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try
        MsgBox("Backup completed successfully!")
    End Sub

    '''<summary>
    '''     Sets the browse link text to the filepath.
    ''' </summary>
    '''<remarks></remarks>
    Private Sub ofdLocation_FileOk(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ofdLocation.FileOk
        lnkeBook.Text = ofdLocation.FileName
        piceBookDel.Visible = True
    End Sub

    ''' <summary>
    '''     Populates the filter combobox with the respective items based off of the selected category.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub cboFilterCat_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboFilterCat.SelectedIndexChanged
        Dim settings As New SettingsFile
        ' The value list is emptied for every category. The filter itself changes only for "Filter
        ' Off" or once a value is picked in cboFilter.
        cboFilter.Text = ""
        cboFilter.Items.Clear()
        Dim filter As String
        Try
            filter = cboFilterCat.Text
            Select Case filter
                Case "--- Filter Off ---"
                    cboFilter.Visible = False
                    bs.Filter = ""
                Case "Publisher"
                    settings.LoadPublishers()
                    cboFilter.Visible = True
                Case "Category"
                    settings.LoadCategories()
                    cboFilter.Visible = True
                Case "Binding"
                    ' These values must match cboBinding's items exactly, because the filter
                    ' compares whole text.
                    cboFilter.Items.Add("Paperback")
                    cboFilter.Items.Add("Hardcover")
                    cboFilter.Items.Add("e-Book")
                    cboFilter.Visible = True
                Case "Status"
                    ' These must match cboStatus's items exactly.
                    cboFilter.Items.Add("Not Read")
                    cboFilter.Items.Add("Read Again")
                    cboFilter.Items.Add("Finished")
                    cboFilter.Visible = True
                Case "Location/Borrower"
                    settings.LoadLocation()
                    cboFilter.Visible = True
                Case "Condition"
                    ' These must match cboCondition's items exactly.
                    cboFilter.Items.Add("Poor")
                    cboFilter.Items.Add("Fair")
                    cboFilter.Items.Add("Good")
                    cboFilter.Items.Add("Excellent")
                    cboFilter.Visible = True
            End Select
            settings = Nothing
            BookCount()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    '''     Filters the datagridview based on the selected category.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub cboFilter_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboFilter.SelectedIndexChanged
        Dim filter As String
        Dim command As String
        Try
            ' Single quotes are doubled so the value stays one literal inside the filter
            ' expression. For example, O'Reilly becomes Publisher = ('O''Reilly').
            filter = cboFilter.Text.Replace("'", "''")
            command = cboFilterCat.Text
            ' From the first book, as Mono leaves the grid and the fields unchanged when the filter
            ' leaves fewer books than the current position.
            bs.Position = 0
            Select Case command
                Case "Publisher"
                    bs.Filter = "Publisher = ('" & filter & "')"
                Case "Category"
                    bs.Filter = "Category = ('" & filter & "')"
                Case "Binding"
                    bs.Filter = "Binding = ('" & filter & "')"
                Case "Status"
                    bs.Filter = "Status = ('" & filter & "')"
                Case "Location/Borrower"
                    bs.Filter = "Location = ('" & filter & "')"
                Case "Condition"
                    bs.Filter = "Condition = ('" & filter & "')"
            End Select
            BookCount()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    '''     Clears the searchbox and refocusses.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub btnClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClear.Click
        Try
            txtSearch.Text = ""
            txtSearch.Focus()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
#End Region
#Region "MouseOver/MouseExit Events"

    Private Sub picAddEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picAdd.MouseEnter
        If picAdd.Tag = "Add" Then
            picAdd.Image = imgBig.Images("madd.png")
        Else
            picAdd.Image = imgBig.Images("minsert.png")
        End If
    End Sub

    Private Sub picAddLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picAdd.MouseLeave
        If picAdd.Tag = "Add" Then
            picAdd.Image = imgBig.Images("add.png")
        Else
            picAdd.Image = imgBig.Images("insert.png")
        End If
    End Sub

    Private Sub picSaveEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picSave.MouseEnter
        picSave.Image = imgBig.Images("msave.png")
    End Sub

    Private Sub picSaveLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picSave.MouseLeave
        picSave.Image = imgBig.Images("save.png")
    End Sub

    Private Sub picCancelEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picCancel.MouseEnter
        picCancel.Image = imgBig.Images("mcancel.png")
    End Sub

    Private Sub picCancelLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picCancel.MouseLeave
        picCancel.Image = imgBig.Images("cancel.png")
    End Sub

    Private Sub picDeleteEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picDelete.MouseEnter
        picDelete.Image = imgBig.Images("mdelete.png")
    End Sub

    Private Sub picDeleteLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picDelete.MouseLeave
        picDelete.Image = imgBig.Images("delete.png")
    End Sub

    Private Sub picISBNEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picISBN.MouseEnter
        picISBN.Image = imgSmall.Images("misbn.png")
    End Sub

    Private Sub picISBNLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picISBN.MouseLeave
        picISBN.Image = imgSmall.Images("isbn.png")
    End Sub

    Private Sub picPubAEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles picPubAdd.MouseEnter
        picPubAdd.Image = imgSmall.Images("madd.png")
    End Sub
    Private Sub picPubREnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles picPubDel.MouseEnter
        picPubDel.Image = imgSmall.Images("mdelete.png")
    End Sub
    Private Sub picPubALeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles picPubAdd.MouseLeave
        picPubAdd.Image = imgSmall.Images("add.png")
    End Sub
    Private Sub picPubRLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles picPubDel.MouseLeave
        picPubDel.Image = imgSmall.Images("delete.png")
    End Sub

    Private Sub piccatAEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles picCatAdd.MouseEnter
        picCatAdd.Image = imgSmall.Images("madd.png")
    End Sub
    Private Sub piccatREnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles picCatDel.MouseEnter
        picCatDel.Image = imgSmall.Images("mdelete.png")
    End Sub
    Private Sub piccatALeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles picCatAdd.MouseLeave
        picCatAdd.Image = imgSmall.Images("add.png")
    End Sub
    Private Sub piccatRLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles picCatDel.MouseLeave
        picCatDel.Image = imgSmall.Images("delete.png")
    End Sub

    Private Sub picBorAEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles picBorAdd.MouseEnter
        picBorAdd.Image = imgSmall.Images("madd.png")
    End Sub
    Private Sub picBorREnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles picBorDel.MouseEnter
        picBorDel.Image = imgSmall.Images("mdelete.png")
    End Sub
    Private Sub picBorALeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles picBorAdd.MouseLeave
        picBorAdd.Image = imgSmall.Images("add.png")
    End Sub
    Private Sub picBorRLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles picBorDel.MouseLeave
        picBorDel.Image = imgSmall.Images("delete.png")
    End Sub

    Private Sub picBrowseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles picBrowse.MouseEnter
        picBrowse.Image = imgSmall.Images("madd.png")
    End Sub
    Private Sub picREnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles picRemove.MouseEnter
        picRemove.Image = imgSmall.Images("mdelete.png")
    End Sub
    Private Sub picBrowseALeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles picBrowse.MouseLeave
        picBrowse.Image = imgSmall.Images("add.png")
    End Sub
    Private Sub picBrowseRLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles picRemove.MouseLeave
        picRemove.Image = imgSmall.Images("delete.png")
    End Sub

    Private Sub piceBookDel_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles piceBookDel.MouseEnter
        piceBookDel.Image = imgSmall.Images("mdelete.png")
    End Sub
    Private Sub btneBookDel_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles piceBookDel.MouseLeave
        piceBookDel.Image = imgSmall.Images("delete.png")
    End Sub

#End Region
#Region "MainMenu"
    ''' <summary>
    '''     Opens the create database file dialog.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub mnuNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNew.Click
        sfdCreateDB.ShowDialog()
    End Sub

    ''' <summary>
    '''     Opens the Open database file dialog.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub mnuOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuOpen.Click
        ofdOpen.ShowDialog()
    End Sub

    Private Sub mnuBackup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuBackup.Click
        sfdBackup.ShowDialog()
    End Sub

    ''' <summary>
    '''     Closes the application.
    '''  </summary>
    ''' <remarks></remarks>
    Private Sub mnuExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuExit.Click
        End
    End Sub

    ''' <summary>
    '''     Opens the Statistics form.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub mnuStatistics_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuStatistics.Click
        Dim frmStat As Form
        ' My.Forms hands back its default instance and makes a new one after Dispose, so each
        ' opening starts fresh.
        frmStat = My.Forms.Stats
        frmStat.ShowDialog()
        frmStat.Dispose()
        frmStat = Nothing
    End Sub

    ''' <summary>
    '''     Opens the help contents.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub mnuContents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuContents.Click
        Try
            ' Joined by Path.Combine, as the opener does not see MONO_IOMAP.
            Opener.Open(Path.Combine(strStartupPath, "plm.htm"))
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    '''     Opens the About form.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub mnuAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAbout.Click
        Dim frmAbout As Form
        frmAbout = My.Forms.About
        frmAbout.ShowDialog()
        frmAbout.Dispose()
        frmAbout = Nothing
    End Sub

    Private Sub mnuCompact_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCompact.Click
        Try
            Compact.Run(strDBLoc)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub mnuOptions_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuOptions.Click
        Dim frmOpt As New frmOptions
        frmOpt.ShowDialog()
        frmOpt.Dispose()
    End Sub

#End Region
#Region "Main Form Size Changed Event"
    Private Sub dgvMain_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvMain.CellClick
        ' Clicking the grid drops uncommitted edits to the current row, including a row just added
        ' with AddNew.
        bs.CancelEdit()
    End Sub
    Private Sub Main_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' The grid is docked to the top, so only its height is set: form height minus 322 pixels.
        ' For example, 800 gives 478.
        Me.dgvMain.Size = New System.Drawing.Size(Me.dgvMain.Size.Width, Me.Size.Height - 322)
    End Sub

    Private Sub dgvMain_CellContentClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvMain.Click
        ' The delete icon shows only when the current book has a file path instead of "Browse".
        If lnkeBook.Text <> "Browse" Then
            piceBookDel.Visible = True
        Else
            piceBookDel.Visible = False
        End If
    End Sub
#End Region
#Region "TextChanged"
    ''' <summary>
    '''     Executes a search based on the typed information.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub txtSearch_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSearch.TextChanged
        ' Setting this text selects the "Filter Off" item, and that selection handler sets
        ' bs.Filter to "". It must run before the search filter below, or it would wipe the search
        ' filter out.
        cboFilterCat.Text = "--- Filter Off ---"
        ' A bracket, * or % typed is put in brackets, so that it matches itself.
        Dim strSearch As String = txtSearch.Text.Replace("'", "''").Replace("[", "[[]").Replace("*", "[*]").Replace("%", "[%]")
        bs.Position = 0 ' As in cboFilter_SelectedIndexChanged.
        ' With % on both sides the text may match anywhere in either field, so "ann" finds
        ' "Joanna". An empty box gives '%%', which matches every row, because Title and Author are
        ' key columns and never null.
        bs.Filter = "Title LIKE ('%" & strSearch & "%') or Author LIKE ('%" & strSearch & "%')"
        BookCount()
    End Sub
#End Region
#Region "Convert"

    Private Sub mnuConvertLibraryToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuConvertLibraryToolStripMenuItem.Click
        ofdConvert.ShowDialog()
    End Sub

    Private Sub ofdConvert_FileOk(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ofdConvert.FileOk
        ' Converts the file chosen in the dialog, not the open library, and does not reload the
        ' grid.
        ConvertDB(ofdConvert.FileName)
    End Sub

#End Region

    ''' <summary>
    ''' Runs on a worker thread started first thing in Main_Load. Each failing branch shows Expired
    ''' and then uses End, which stops the whole process rather than only this worker.
    ''' </summary>
    Private Sub bgTrial_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgTrial.DoWork
        Try
            Dim myKey As RegistryKey
            Dim date1 As Date
            Dim date2 As Date
            Dim days As TimeSpan
            ' If the key or the value is absent, myKey or the date conversion throws. Control then
            ' goes to the Catch below, which ends the program as well.
            myKey = Registry.LocalMachine.OpenSubKey("Software\lanlavel")
            date1 = myKey.GetValue("date")
            date2 = Date.Now
            days = date2.Subtract(date1)
            ' TimeSpan.Days counts whole days and drops the remainder, so 4 days 23 hours gives 4
            ' and the program goes on, while 5 days or more ends it.
            If days.Days >= 5 Then
                Dim frm As New Expired
                frm.ShowDialog()
                End
            End If
            ' A stored value lying 15 or more days ahead of the clock also ends the program, so
            ' only a small negative gap is tolerated.
            If days.Days <= -15 Then
                Dim frm As New Expired
                frm.ShowDialog()
                End
            End If
            bgTrial.Dispose()
        Catch
            MsgBox("Unable to verify the trial period.")
            Dim frm As New Expired
            frm.ShowDialog()
            End
        End Try
    End Sub

    Private Sub BuyNowToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BuyNowToolStripMenuItem.Click
        Opener.Open("http://www.lanlavel.org/overview.php")
    End Sub

    Private Sub mnuBulk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuBulk.Click
        Dim frm As Form
        frm = My.Forms.Bulk
        frm.ShowDialog()
        frm.Dispose()
        frm = Nothing
        ' Reloads from the file after the dialog. The Clear in FillDS drops any edits in dsBooks
        ' that were not yet written.
        FillDS(strDBLoc)
        BookCount()

    End Sub

End Class
