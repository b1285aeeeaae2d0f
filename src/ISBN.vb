Imports System.Web.HttpUtility
Imports System.Xml
Imports System.Net
''' <summary>
''' Holds one book's details, filled by GetInfo from a Product Advertising API ItemLookup on the
''' ISBN property.
''' </summary>
Public Class ISBN

    Private m_Title As String
    Private m_Author As String
    Private m_Publisher As String
    Private m_Price As String
    Private m_Description As String
    Private m_Year As String
    Private m_Pages As String
    Private m_Binding As String
    Private m_Image As String
    Private m_ISBN As String
    Private m_Key As String

#Region "Declarations"
    ' Put your Access Key ID and Secret Key here
    ' All requests must be signed with your *own* keys so that 
    ' Amazon knows who is making the request. If you redistribute 
    ' your application as a free service, you will want to ask your
    ' customers to provide their own AWS Access Key IDs in the 
    ' application, and pass them in as parameters from the application 
    ' to this class.
    Const MY_AWS_ACCESS_KEY_ID As String = "YOUR_AWS_ACCESS_KEY_ID"
    Const MY_AWS_SECRET_KEY As String = "YOUR_AWS_SECRET_KEY"
    ' The end point for your country
    Const DESTINATION As String = "ecs.amazonaws.com"
    ' The namespace for the SOAP request
    Const [NAMESPACE] As String = "http://webservices.amazon.com/AWSECommerceService/2009-03-31"

#End Region

   
    
    ''' <summary>
    ''' Set ISBN before calling. A field is overwritten only when the response has its element. Any
    ''' failure shows one message and leaves earlier values in place.
    ''' </summary>
    Public Sub GetInfo()
        Try
            ' Values longer than 11 characters are treated as ISBN-13 and replaced by their
            ' ISBN-10, so the ISBN property changes after this call.
            If Me.m_ISBN.Length > 11 Then
                Me.m_ISBN = ConvertISBN()
            End If
            Dim helper As SignedRequestHelper = New SignedRequestHelper(MY_AWS_ACCESS_KEY_ID, MY_AWS_SECRET_KEY, DESTINATION)
            Dim request As IDictionary(Of String, String) = New Dictionary(Of String, String)
            request("Service") = "AWSECommerceService"
            request("Version") = "2009-03-31"
            request("Operation") = "ItemLookup"
            request("ItemId") = Me.m_ISBN
            request("ResponseGroup") = "Request,Medium"

            ' Sign the request
            Dim signedUrl As String = helper.Sign(request)


            Dim xhtmlRequest As WebRequest = WebRequest.Create(signedUrl)
            Dim xhtmlResponse As WebResponse = xhtmlRequest.GetResponse()


            ' Load the response stream into an Xml document object
            Dim xdoc As XmlDocument = New XmlDocument()
            xdoc.Load(xhtmlResponse.GetResponseStream())
            xhtmlResponse.Close()

            'Define Variables
            Dim nlXMLTitle, nlXMLAuthor, nlXMLPublisher, nlXMLDesc, nlXMLBinding, nlXMLPrice, nlXMLPages, nlXMLDate, nlXMLList As XmlNodeList
            nlXMLTitle = xdoc.GetElementsByTagName("Title")
            nlXMLAuthor = xdoc.GetElementsByTagName("Author")
            nlXMLPublisher = xdoc.GetElementsByTagName("Publisher")
            nlXMLDesc = xdoc.GetElementsByTagName("Content")
            nlXMLBinding = xdoc.GetElementsByTagName("Binding")
            nlXMLPrice = xdoc.GetElementsByTagName("FormattedPrice")
            nlXMLPages = xdoc.GetElementsByTagName("NumberOfPages")
            nlXMLDate = xdoc.GetElementsByTagName("PublicationDate")
            nlXMLList = xdoc.GetElementsByTagName("URL")

            If nlXMLTitle.Count > 0 Then
                Me.m_Title = nlXMLTitle(0).InnerText
            End If
            If nlXMLPublisher.Count > 0 Then
                Me.m_Publisher = nlXMLPublisher(0).InnerText
            End If
            ' With two Content elements the second is used. Any other count leaves Description
            ' unchanged.
            If nlXMLDesc.Count = 1 Then
                Me.m_Description = nlXMLDesc(0).InnerText
            End If
            If nlXMLDesc.Count = 2 Then
                Me.m_Description = nlXMLDesc(1).InnerText
            End If
            If nlXMLPrice.Count > 0 Then
                ' A price such as "$12.99" is stored as "12.99".
                Me.m_Price = nlXMLPrice(0).InnerText.TrimStart("$"c)
            End If
            ' Only the tenth URL element is taken as the image. Fewer than ten leaves Image
            ' unchanged.
            If nlXMLList.Count > 9 Then
                Me.m_Image = nlXMLList(9).InnerText
            End If
            If nlXMLBinding.Count > 0 Then
                Me.m_Binding = nlXMLBinding(0).InnerText
            End If
            If nlXMLPages.Count > 0 Then
                Me.m_Pages = nlXMLPages(0).InnerText
            End If
            If nlXMLDate.Count > 0 Then
                ' Keeps the first four characters, so "2004-05-01" becomes "2004". A date shorter
                ' than four characters throws into the Catch.
                Me.m_Year = nlXMLDate(0).InnerText.Remove(4, nlXMLDate(0).InnerText.Length - 4)
            End If
            ' One or two authors are used, and two are joined with ", ". Three or more leave
            ' Author unchanged.
            If nlXMLAuthor.Count = 1 Then
                Me.m_Author = nlXMLAuthor(0).InnerText
            End If
            If nlXMLAuthor.Count = 2 Then
                Me.m_Author = nlXMLAuthor(0).InnerText & ", " & nlXMLAuthor(1).InnerText
            End If

        Catch ex As Exception
            MsgBox("Failure to connect.")
        End Try
    End Sub

    ''' <summary>
    ''' Drops the first three digits and the final check digit, then appends a mod-11 check digit
    ''' over the nine digits left.
    ''' </summary>
    Private Function ConvertISBN()
        Dim intISBN(0 To 12)
        For i As Integer = 0 To 12
            ' Needs 13 digits. A shorter value or a non-digit makes CInt throw, and GetInfo's
            ' Catch handles it.
            intISBN(i) = CInt(Mid(Me.m_ISBN, i + 1, 1))
        Next
        Dim int1, int2, int3, int4, int5, int6, int7, int8, int9 As Integer
        Dim int10, int11, int12, int13 As Integer
        Dim intCheckSum, strCheckDigit As Integer
        Dim strConvertedISBN As String
        Dim strCheck

        int1 = intISBN(0)
        int2 = intISBN(1)
        int3 = intISBN(2)
        int4 = intISBN(3)
        int5 = intISBN(4)
        int6 = intISBN(5)
        int7 = intISBN(6)
        int8 = intISBN(7)
        int9 = intISBN(8)
        int10 = intISBN(9)
        int11 = intISBN(10)
        int12 = intISBN(11)
        int13 = intISBN(12)
        ' The weights run 10 down to 2. For 9780306406157, digits 030640615 give
        ' 0+27+0+42+24+0+24+3+10 = 130.
        intCheckSum = int4 * 10 + int5 * 9 + int6 * 8 + int7 * 7 + int8 * 6 + int9 * 5 + int10 * 4 + int11 * 3 + int12 * 2
        ' This is the count of elevens just above the sum: 130/11+1 = 12.8, truncated to 12. Then
        ' 132-130 = 2 gives 0306406152. The result is always 1 to 11.
        strCheckDigit = Int(intCheckSum / 11 + 1)
        strCheck = 11 * strCheckDigit - intCheckSum
        ' A result of 10 is written as "X", and 11, where the sum is a multiple of eleven, becomes
        ' 0.
        If strCheck = 10 Then
            strCheck = "X"
        ElseIf strCheck = 11 Then
            strCheck = 0
        End If
        strConvertedISBN = int4 & int5 & int6 & int7 & int8 & int9 & int10 & int11 & int12 & strCheck
        Return strConvertedISBN
    End Function

#Region "Properties"
    ''' <summary>
    ''' Gets or sets the Title for the ISBN
    ''' </summary>
    Public Property Title() As String
        Get
            Return m_Title
        End Get
        Set(ByVal value As String)
            m_Title = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the Author for the ISBN
    ''' </summary>
    Public Property Author() As String
        Get
            Return m_Author
        End Get
        Set(ByVal value As String)
            m_Author = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the Publisher for the ISBN
    ''' </summary>
    Public Property Publisher() As String
        Get
            Return m_Publisher
        End Get
        Set(ByVal value As String)
            m_Publisher = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the Price for the ISBN
    ''' </summary>
    Public Property Price() As String
        Get
            Return m_Price
        End Get
        Set(ByVal value As String)
            m_Price = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the Description for the ISBN
    ''' </summary>
    Public Property Description() As String
        Get
            Return m_Description
        End Get
        Set(ByVal value As String)
            m_Description = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the Year for the ISBN
    ''' </summary>
    Public Property Year() As String
        Get
            Return m_Year
        End Get
        Set(ByVal value As String)
            m_Year = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the Pages for the ISBN
    ''' </summary>
    Public Property Pages() As String
        Get
            Return m_Pages
        End Get
        Set(ByVal value As String)
            m_Pages = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the Binding for the ISBN
    ''' </summary>
    Public Property Binding() As String
        Get
            Return m_Binding
        End Get
        Set(ByVal value As String)
            m_Binding = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the Image for the ISBN
    ''' </summary>
    Public Property Image() As String
        Get
            Return m_Image
        End Get
        Set(ByVal value As String)
            m_Image = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the ISBN
    ''' </summary>
    Public Property ISBN() As String
        Get
            Return m_ISBN
        End Get
        Set(ByVal value As String)
            m_ISBN = value
        End Set
    End Property
#End Region

End Class
