' Stores the application's configuration in settings.xml under Main.strStartupPath and applies it
' to the Main form's controls. The file has a config root holding a settings block (database path,
' window width and height, and one display element per visible grid column), followed by
' categories, publishers and borrowers lists. WriteDefault and SaveSettings each rewrite the whole
' file, while each loader reopens and parses it on its own, so the file must exist before any
' loader runs. LoadSettings sets Main.strDBLoc, fills the combo boxes and returns the stored size,
' and SaveSettings reads the same controls back, so the two form a round trip.
Imports System.Xml

Public Class SettingsFile
    Public Sub WriteDefault()
        ' Passing Nothing as the encoding makes XmlTextWriter write UTF-8, and any existing
        ' settings.xml is overwritten.
        Dim xmlSettings As New XmlTextWriter(Main.strStartupPath & "\settings.xml", Nothing)
        With xmlSettings
            .Indentation = 4
            .IndentChar = " "c
            .Formatting = Formatting.Indented
            .WriteStartDocument()
            .WriteStartElement("config")
            .WriteStartElement("settings")
            .WriteElementString("database", Main.strStartupPath & "\Library.mdb")
            .WriteElementString("width", "900")
            .WriteElementString("height", "610")
            ' These six entries start visible, and LoadMainDisplay maps each lower-case value to
            ' its grid column.
            .WriteElementString("display", "publisher")
            .WriteElementString("display", "pages")
            .WriteElementString("display", "cost")
            .WriteElementString("display", "status")
            .WriteElementString("display", "rating")
            .WriteElementString("display", "location")
            .WriteEndElement()
            ' The three lists start empty, so after a default write the category, publisher and
            ' location combos load with no items.
            .WriteStartElement("categories")
            .WriteEndElement()
            .WriteStartElement("publishers")
            .WriteEndElement()
            .WriteStartElement("borrowers")
            .WriteEndElement()
            .WriteEndElement()
            .WriteEndDocument()
            .Flush()
            .Close()
        End With
    End Sub

    ''' <summary>
    ''' Returns a two-element String array boxed as Object, with index 0 holding the width and index
    ''' 1 the height as stored text; after WriteDefault it is {"900", "610"}.
    ''' </summary>
    Public Function LoadSettings() As Object
        Dim xmlDocument As New XmlDocument
        ' With no resolver, external DTDs and entities referenced by the file are not fetched.
        xmlDocument.XmlResolver = Nothing
        xmlDocument.Load(Main.strStartupPath & "\settings.xml")

        Dim strTemp() As String
        Dim objElement As XmlNodeList = xmlDocument.GetElementsByTagName("database")
        Dim objElement2 As XmlNodeList = xmlDocument.GetElementsByTagName("width")
        Dim objElement3 As XmlNodeList = xmlDocument.GetElementsByTagName("height")

        ' Only the first match of each tag is read, and if database, width or height is missing,
        ' Item(0) returns Nothing and reading InnerText throws.
        Main.strDBLoc = objElement.Item(0).InnerText
        ReDim strTemp(1)
        strTemp(0) = objElement2.Item(0).InnerText
        strTemp(1) = objElement3.Item(0).InnerText


        ' Each loader reopens and parses settings.xml itself, so one call parses the file four
        ' times.
        LoadCategories()
        LoadPublishers()
        LoadLocation()

        ' The three loaders above also append to cboFilter, which would mix their lists in one
        ' combo. It is emptied here: cboFilter stays hidden until a filter category is chosen,
        ' and cboFilterCat_SelectedIndexChanged then fills it with that category's list alone.
        Main.cboFilter.Items.Clear()
        xmlDocument = Nothing
        Return strTemp
    End Function

    Public Sub LoadMainDisplay()
        Dim xmlDocument As New XmlDocument
        xmlDocument.XmlResolver = Nothing
        xmlDocument.Load(Main.strStartupPath & "\settings.xml")

        Dim i As Integer
        Dim objElement As XmlNodeList = xmlDocument.GetElementsByTagName("display")

        i = 1
        ' Columns are only ever turned on, never hidden. A column not listed keeps its current
        ' visibility, and unrecognised values match no Case and are skipped.
        If objElement.Count > 0 Then
            For i = 0 To objElement.Count - 1
                Select Case objElement.Item(i).InnerText.ToLower
                    Case "publisher"
                        Main.dgvMain.Columns.Item("Publisher").Visible = True
                    Case "category"
                        Main.dgvMain.Columns.Item("Category").Visible = True
                    Case "binding"
                        Main.dgvMain.Columns.Item("Binding").Visible = True
                    Case "status"
                        Main.dgvMain.Columns.Item("Status").Visible = True
                    Case "copies"
                        Main.dgvMain.Columns.Item("Copies").Visible = True
                    Case "location"
                        Main.dgvMain.Columns.Item("Location").Visible = True
                    Case "condition"
                        Main.dgvMain.Columns.Item("Condition").Visible = True
                    Case "rating"
                        Main.dgvMain.Columns.Item("Rating").Visible = True
                    Case "pages"
                        Main.dgvMain.Columns.Item("Pages").Visible = True
                    Case "cost"
                        Main.dgvMain.Columns.Item("Cost").Visible = True
                End Select
            Next
        End If

        xmlDocument = Nothing
    End Sub

    Public Sub LoadCategories()
        Dim xmlDocument As New XmlDocument
        xmlDocument.XmlResolver = Nothing
        xmlDocument.Load(Main.strStartupPath & "\settings.xml")

        Dim i As Integer
        ' GetElementsByTagName matches exact tag names, so the categories container is not picked
        ' up.
        Dim objElement As XmlNodeList = xmlDocument.GetElementsByTagName("category")

        i = 0
        ' cboCategory is cleared so repeated loads do not duplicate entries, but cboFilter is not
        ' cleared here and keeps accumulating.
        Main.cboCategory.Items.Clear()
        For i = 0 To objElement.Count - 1
            Main.cboCategory.Items.Add(objElement.Item(i).InnerText)
            Main.cboFilter.Items.Add(objElement.Item(i).InnerText)
        Next

        xmlDocument = Nothing
    End Sub

    Public Sub LoadPublishers()
        Dim xmlDocument As New XmlDocument
        xmlDocument.XmlResolver = Nothing
        xmlDocument.Load(Main.strStartupPath & "\settings.xml")

        Dim i As Integer
        ' Only publisher elements match, so a display element whose text is "publisher" is not
        ' counted as a publisher.
        Dim objElement As XmlNodeList = xmlDocument.GetElementsByTagName("publisher")

        i = 0
        Main.cboPublisher.Items.Clear()
        For i = 0 To objElement.Count - 1
            Main.cboPublisher.Items.Add(objElement.Item(i).InnerText)
            Main.cboFilter.Items.Add(objElement.Item(i).InnerText)
        Next

        xmlDocument = Nothing
    End Sub

    Public Sub LoadLocation()
        Dim xmlDocument As New XmlDocument
        xmlDocument.XmlResolver = Nothing
        xmlDocument.Load(Main.strStartupPath & "\settings.xml")

        Dim i As Integer
        ' Reads borrower elements into cboLocation, which is the list SaveSettings writes back as
        ' borrower elements.
        Dim objElement As XmlNodeList = xmlDocument.GetElementsByTagName("borrower")

        i = 0
        Main.cboLocation.Items.Clear()
        For i = 0 To objElement.Count - 1
            Main.cboLocation.Items.Add(objElement.Item(i).InnerText)
            Main.cboFilter.Items.Add(objElement.Item(i).InnerText)
        Next

        xmlDocument = Nothing
    End Sub

    Public Sub SaveSettings()
        ' Rebuilds the file entirely from the current form state, so anything not held in these
        ' controls is dropped.
        Dim xmlSettings As New XmlTextWriter(Main.strStartupPath & "\settings.xml", Nothing)
        Dim i As Integer

        With xmlSettings
            .Indentation = 4
            .IndentChar = " "c
            .Formatting = Formatting.Indented
            .WriteStartDocument()
            .WriteStartElement("config")
            .WriteStartElement("settings")
            .WriteElementString("database", Main.strDBLoc)
            ' Saves the form's current size, which LoadSettings later hands back as strings.
            .WriteElementString("width", CStr(Main.Width))
            .WriteElementString("height", CStr(Main.Height))

            i = 0
            For i = 0 To Main.dgvMain.Columns.Count - 1
                ' Writes the lower-cased Name of each visible column in grid order.
                ' LoadMainDisplay can restore only the ten names it has cases for.
                If Main.dgvMain.Columns(i).Visible Then .WriteElementString("display", Main.dgvMain.Columns(i).Name.ToLower)
            Next

            .WriteEndElement()
            .WriteStartElement("categories")

            For i = 0 To Main.cboCategory.Items.Count - 1
                ' Items are written in their current combo order and come back in that order on
                ' load.
                .WriteElementString("category", CStr(Main.cboCategory.Items(i)))
            Next

            .WriteEndElement()
            .WriteStartElement("publishers")

            For i = 0 To Main.cboPublisher.Items.Count - 1
                .WriteElementString("publisher", CStr(Main.cboPublisher.Items(i)))
            Next

            .WriteEndElement()
            .WriteStartElement("borrowers")

            For i = 0 To Main.cboLocation.Items.Count - 1
                .WriteElementString("borrower", CStr(Main.cboLocation.Items(i)))
            Next

            .WriteEndElement()

            ' Closes config, matching the WriteStartElement("config") above.
            .WriteEndElement()
            .WriteEndDocument()
            .Flush()
            .Close()
        End With
    End Sub
End Class

Class ParamComparer
    Implements IComparer(Of String)

    ''' <summary>
    ''' Ordinal comparison orders by UTF-16 code unit and ignores culture, so "B" (66) sorts before
    ''' "a" (97). Nothing sorts before any non-null string.
    ''' </summary>
    Public Function Compare(ByVal p1 As String, ByVal p2 As String) As Integer Implements System.Collections.Generic.IComparer(Of String).Compare
        Return [String].CompareOrdinal(p1, p2)
    End Function
End Class
