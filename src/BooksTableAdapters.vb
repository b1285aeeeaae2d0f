Namespace BooksTableAdapters
    ''' <summary>
    ''' Reads and writes tblBooks of the library file through Connection, which the caller opens
    ''' and closes.
    ''' </summary>
    Public Class tblBooksTableAdapter
        Inherits System.ComponentModel.Component

        Public Property Connection() As OleDb.OleDbConnection

        ''' <summary>
        ''' Adds every row of tblBooks, with every column, to the table.
        ''' </summary>
        Public Function Fill(ByVal dataTable As Books.tblBooksDataTable) As Integer
            Dim command As New OleDb.OleDbCommand("SELECT " & ColumnList(dataTable, "") & " FROM tblBooks", Connection)
            Using reader As IDataReader = command.ExecuteReader()
                dataTable.Load(reader)
            End Using
            Return dataTable.Rows.Count
        End Function

        ''' <summary>
        ''' Writes each added, changed and deleted row, keyed by Title and Author, in table order.
        ''' A row that fails stops the update with its error; it and the rows after it stay
        ''' pending.
        ''' </summary>
        Public Function Update(ByVal dataTable As Books.tblBooksDataTable) As Integer
            Dim count As Integer = 0
            For Each row As DataRow In dataTable.Select("", "", DataViewRowState.Added Or DataViewRowState.ModifiedCurrent Or DataViewRowState.Deleted)
                Dim command As OleDb.OleDbCommand
                Select Case row.RowState
                    Case DataRowState.Added
                        command = New OleDb.OleDbCommand("INSERT INTO tblBooks (" & ColumnList(dataTable, "") & ") VALUES (" & String.Join(", ", Enumerable.Repeat("?", dataTable.Columns.Count)) & ")", Connection)
                    Case DataRowState.Modified
                        command = New OleDb.OleDbCommand("UPDATE tblBooks SET " & ColumnList(dataTable, " = ?") & " WHERE Title = ? AND Author = ?", Connection)
                    Case Else
                        command = New OleDb.OleDbCommand("DELETE FROM tblBooks WHERE Title = ? AND Author = ?", Connection)
                End Select
                If row.RowState <> DataRowState.Deleted Then
                    For Each column As DataColumn In dataTable.Columns
                        command.Parameters.AddWithValue(column.ColumnName, row(column))
                    Next
                End If
                If row.RowState <> DataRowState.Added Then
                    command.Parameters.AddWithValue("Original_Title", row("Title", DataRowVersion.Original))
                    command.Parameters.AddWithValue("Original_Author", row("Author", DataRowVersion.Original))
                End If
                command.ExecuteNonQuery()
                row.AcceptChanges()
                count += 1
            Next
            Return count
        End Function

        ''' <summary>
        ''' The table's columns, each followed by the suffix, joined with commas.
        ''' </summary>
        Private Function ColumnList(ByVal dataTable As DataTable, ByVal suffix As String) As String
            Dim names As New List(Of String)
            For Each column As DataColumn In dataTable.Columns
                names.Add("[" & column.ColumnName & "]" & suffix)
            Next
            Return String.Join(", ", names)
        End Function
    End Class
End Namespace
