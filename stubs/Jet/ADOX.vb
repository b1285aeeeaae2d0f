' Stand-in for ADOX, part of the Jet engine stand-in: the catalogue of a library file kept as an
' SQLite database.
Imports Mono.Data.Sqlite

Namespace ADOX
    Public Enum DataTypeEnum
        adInteger = 3
        adCurrency = 6
        adVarWChar = 202
        adLongVarWChar = 203
        adLongVarBinary = 205
    End Enum

    Public Enum KeyTypeEnum
        adKeyPrimary = 1
    End Enum

    Public Class Catalog
        Public ActiveConnection As ADODB.Connection
        Public ReadOnly Tables As Tables

        Public Sub New()
            Tables = New Tables(Me)
        End Sub

        ''' <summary>
        ''' Makes a new, empty library file. It fails when the file is there already.
        ''' </summary>
        Public Sub Create(ByVal ConnectionString As String)
            Dim path As String = JetFile.DataSource(ConnectionString)
            If System.IO.File.Exists(path) Then Throw New System.IO.IOException("Database '" & path & "' already exists.")
            ' Only the empty file is made and ActiveConnection is left as it was, unlike ADOX,
            ' whose Create also opens the new file and sets ActiveConnection to it.
            SqliteConnection.CreateFile(path)
        End Sub
    End Class

    Public Class Tables
        Private ReadOnly catalog As Catalog

        Friend Sub New(ByVal catalog As Catalog)
            Me.catalog = catalog
        End Sub

        ''' <summary>
        ''' Writes the table with its columns and keys into the file of the active connection.
        ''' </summary>
        Public Sub Append(ByVal Item As Table)
            Dim definitions As New List(Of String)
            For Each col As Column In Item.Columns.List
                definitions.Add("[" & col.Name & "] " & SqlType(col.Type) & If(col.Nullable, "", " NOT NULL"))
            Next
            For Each key As Key In Item.Keys
                ' Every key is written as a primary key, whatever its Type, unlike ADOX, which
                ' writes unique and foreign keys by their type.
                definitions.Add("CONSTRAINT [" & key.Name & "] PRIMARY KEY ([" & String.Join("], [", key.Columns.List.ConvertAll(Function(c) c.Name)) & "])")
            Next
            catalog.ActiveConnection.Execute("CREATE TABLE [" & Item.Name & "] (" & String.Join(", ", definitions) & ")")
            Item.ParentCatalog = catalog
            Item.Stored = True
        End Sub

        ''' <summary>
        ''' The table of that name stored in the file, with its columns.
        ''' </summary>
        Default Public ReadOnly Property Item(ByVal Name As String) As Table
            Get
                Dim tbl As New Table
                tbl.Name = Name
                tbl.ParentCatalog = catalog
                Using cmd As New SqliteCommand("SELECT name FROM pragma_table_info(?)", catalog.ActiveConnection.Sqlite)
                    cmd.Parameters.Add(New SqliteParameter(DbType.String, CObj(Name)))
                    Using reader As SqliteDataReader = cmd.ExecuteReader()
                        While reader.Read()
                            ' Each column read back has type adVarWChar and is not nullable,
                            ' whatever the file stores, unlike ADOX, which reports the stored type
                            ' and attributes.
                            tbl.Columns.Append(reader.GetString(0))
                        End While
                    End Using
                End Using
                If tbl.Columns.List.Count = 0 Then Throw New ArgumentException("Item cannot be found in the collection corresponding to the requested name or ordinal.")
                tbl.Stored = True
                Return tbl
            End Get
        End Property

        Private Shared Function SqlType(ByVal type As DataTypeEnum) As String
            Select Case type
                Case DataTypeEnum.adInteger
                    Return "integer"
                Case DataTypeEnum.adCurrency
                    Return "currency"
                Case DataTypeEnum.adLongVarWChar
                    Return "memo"
                Case DataTypeEnum.adLongVarBinary
                    Return "image"
                Case Else
                    Return "varchar(255)"
            End Select
        End Function
    End Class

    Public Class Table
        Public Name As String
        Public ParentCatalog As Catalog
        Public ReadOnly Columns As Columns
        Public ReadOnly Keys As New Keys
        Friend Stored As Boolean

        Public Sub New()
            Columns = New Columns(Me)
        End Sub
    End Class

    Public Class Columns
        Friend ReadOnly List As New List(Of Column)
        Private ReadOnly table As Table

        Friend Sub New(ByVal table As Table)
            Me.table = table
        End Sub

        Public Sub Append(ByVal Name As String, Optional ByVal Type As DataTypeEnum = DataTypeEnum.adVarWChar)
            ' On a table already stored, the column is only listed and never added to the file,
            ' unlike ADOX, which adds it to the stored table.
            List.Add(New Column(table, Name, Type))
        End Sub

        Default Public ReadOnly Property Item(ByVal Name As String) As Column
            Get
                Dim found As Column = List.Find(Function(c) String.Equals(c.Name, Name, StringComparison.OrdinalIgnoreCase))
                If found Is Nothing Then Throw New ArgumentException("Item cannot be found in the collection corresponding to the requested name or ordinal.")
                Return found
            End Get
        End Property
    End Class

    Public Class Column
        Private ReadOnly table As Table
        Private m_Name As String
        Friend Type As DataTypeEnum
        ' Like a new Jet column, a column is required until its Nullable property is set.
        Friend Nullable As Boolean

        Friend Sub New(ByVal table As Table, ByVal name As String, ByVal type As DataTypeEnum)
            Me.table = table
            m_Name = name
            Me.Type = type
        End Sub

        ''' <summary>
        ''' Setting the name of a column of a stored table renames it in the file.
        ''' </summary>
        Public Property Name() As String
            Get
                Return m_Name
            End Get
            Set(ByVal value As String)
                If table IsNot Nothing AndAlso table.Stored Then
                    table.ParentCatalog.ActiveConnection.Execute("ALTER TABLE [" & table.Name & "] RENAME COLUMN [" & m_Name & "] TO [" & value & "]")
                End If
                m_Name = value
            End Set
        End Property

        Public ReadOnly Property Properties(ByVal Name As String) As [Property]
            Get
                ' Only Nullable is served here; ADOX also offers other provider properties by
                ' name.
                If Name <> "Nullable" Then Throw New ArgumentException("Item cannot be found in the collection corresponding to the requested name or ordinal.")
                Return New [Property](Me)
            End Get
        End Property
    End Class

    Public Class [Property]
        Private ReadOnly column As Column

        Friend Sub New(ByVal column As Column)
            Me.column = column
        End Sub

        Public Property Value() As Object
            Get
                Return column.Nullable
            End Get
            Set(ByVal value As Object)
                column.Nullable = CBool(value)
            End Set
        End Property
    End Class

    Public Class Key
        Public Name As String
        Public Type As KeyTypeEnum
        Public ReadOnly Columns As New Columns(Nothing)
    End Class

    Public Class Keys
        Inherits List(Of Key)

        Public Sub Append(ByVal Item As Key, ByVal Type As KeyTypeEnum)
            Item.Type = Type
            Add(Item)
        End Sub
    End Class
End Namespace
