' Bulk-adds books from a pasted list of ISBNs, one per line. Start hands the text to a background
' worker, which strips dashes and spaces and checks each line's length before writing anything. It
' then reads the database path from settings.xml, fetches details for each ISBN through an ISBN
' object and inserts a row into tblBooks. Progress and closing go back to the form thread through
' Invoke, because DoWork runs off it.
Imports System.Xml
Public Class Bulk

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStart.Click
        ' The text box contents arrive in DoWork as e.Argument.
        bgwBulk.RunWorkerAsync(txtISBNs.Text)
    End Sub

    Private Sub bgwBulk_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bgwBulk.DoWork
        Try
            ' Lines typed with Enter come back joined by vbLf alone under Mono, so any vbCr is
            ' dropped and the text split on vbLf.
            Dim ISBNs() As Object = Split(Replace(e.Argument, vbCr, ""), vbLf)

            Dim i As Integer

            ' Every line is checked before the connection opens, so one bad line ends the job with
            ' no rows written. A blank trailing line is under 10 characters and stops it too,
            ' while "978-0-306-40615-7" becomes "9780306406157", 13 characters, and passes.
            For i = 0 To ISBNs.Length - 1
                If (ISBNs(i).ToString.IndexOf("-") Or ISBNs(i).ToString.IndexOf(" ")) Then
                    ISBNs(i) = ISBNs(i).ToString.Replace("-", "")
                    ISBNs(i) = ISBNs(i).ToString.Replace(" ", "")
                End If

                If ((ISBNs(i).ToString.Length > 13) Or ISBNs(i).ToString.IndexOf("") Or (ISBNs(i).ToString.Length < 10)) Then
                    MsgBox(ISBNs(i).ToString & " is not a valid ISBN on line number " & i + 1 & ".", , "Invalid ISBN")
                    Exit Sub
                End If
            Next

            Dim xmlDoc As Xml.XmlDocument = New XmlDocument
            xmlDoc.Load(Main.strStartupPath & "\settings.xml")

            Dim nlXPath As XmlNodeList = xmlDoc.GetElementsByTagName("database")
            Dim DB As String = nlXPath.Item(0).InnerText

            xmlDoc = Nothing


            Dim StrProvider As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source='" & DB & "';User Id=admin;Password=;"

            Using objConnection As New OleDb.OleDbConnection(StrProvider)
                objConnection.Open()

                Dim openDB As String

                ' GetInfo catches its own lookup failures and leaves fields Nothing; the
                ' If(...,"") calls below store empty strings for those fields.
                For i = 0 To ISBNs.Length - 1
                    ' A new one for each line, so that no field is left from the line before.
                    Dim BookInfo As ISBN = New ISBN
                    BookInfo.ISBN = ISBNs(i).ToString
                    BookInfo.GetInfo()
                    Dim strTitle As String = BookInfo.Title
                    Dim strAuthor As String = BookInfo.Author
                    Dim strPublisher As String = BookInfo.Publisher
                    ' OleDb binds ? placeholders by position, so the AddWithValue calls must
                    ' follow the order ISBN, Title, Author, Cost, Publisher, Pages, Binding.
                    openDB = "INSERT INTO tblBooks(ISBN,Title,Author,eBook,Cost,Publisher,Pages,Binding,Description,Copies,Status) VALUES (?,?,?,'Browse',?,?,?,?,'You must use the ISBN button to retrieve the cover image, year, and description.','1','Not Read')"

                    Dim objCommand As New OleDb.OleDbCommand(openDB, objConnection)
                    ' Stores the cleaned input line, not BookInfo.ISBN, which GetInfo rewrites to
                    ' 10 characters for inputs longer than 11.
                    objCommand.Parameters.AddWithValue("ISBN", ISBNs(i).ToString)
                    objCommand.Parameters.AddWithValue("Title", If(strTitle, ""))
                    objCommand.Parameters.AddWithValue("Author", If(strAuthor, ""))
                    objCommand.Parameters.AddWithValue("Cost", If(BookInfo.Price, ""))
                    objCommand.Parameters.AddWithValue("Publisher", If(strPublisher, ""))
                    objCommand.Parameters.AddWithValue("Pages", If(BookInfo.Pages, ""))
                    objCommand.Parameters.AddWithValue("Binding", If(BookInfo.Binding, ""))
                    objCommand.ExecuteNonQuery()

                    ' Invoke waits for the form thread, so i is read while still current, e.g.
                    ' "Progress: 3/10".
                    Me.Invoke(New MethodInvoker(Sub() lblProgress.Text = "Progress: " & i + 1 & "/" & ISBNs.Length))
                Next
            End Using

            bgwBulk.Dispose()
            Me.Invoke(New MethodInvoker(AddressOf Close))


        Catch ex As Exception
            ' Rows inserted before the exception stay in the database.
            MsgBox(ex.Message)
            Me.Invoke(New MethodInvoker(AddressOf Close))
        End Try
    End Sub
End Class
