Imports System.Globalization
Imports System.Security.Cryptography
Imports System.Text
''' <summary>
''' Signs Product Advertising API REST requests (signature version 2) with an access key ID and
''' secret key.
''' </summary>
Public Class SignedRequestHelper

    Const Unreserved As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz0123456789-_.~"
    Private m_AccessKeyId As String
    Private m_SecretKey As String
    Private m_Destination As String

    ''' <summary>
    ''' Keeps the keys and the end point, such as "ecs.amazonaws.com", for Sign.
    ''' </summary>
    Public Sub New(ByVal awsAccessKeyId As String, ByVal awsSecretKey As String, ByVal destination As String)
        m_AccessKeyId = awsAccessKeyId
        m_SecretKey = awsSecretKey
        m_Destination = destination.ToLower()
    End Sub

    ''' <summary>
    ''' Adds AWSAccessKeyId and a UTC Timestamp to the request's parameters, sorts and encodes
    ''' them, and returns the http URL with its Signature. The caller's dictionary is not changed.
    ''' </summary>
    Public Function Sign(ByVal request As IDictionary(Of String, String)) As String
        Dim sorted As New SortedDictionary(Of String, String)(request, New ParamComparer)
        sorted("AWSAccessKeyId") = m_AccessKeyId
        sorted("Timestamp") = DateTime.UtcNow.ToString("yyyy-MM-dd\THH:mm:ss\Z", CultureInfo.InvariantCulture)

        Dim query As New StringBuilder
        For Each kv As KeyValuePair(Of String, String) In sorted
            If query.Length > 0 Then
                query.Append("&")
            End If
            query.Append(PercentEncodeRfc3986(kv.Key) & "=" & PercentEncodeRfc3986(kv.Value))
        Next
        Dim canonicalQuery As String = query.ToString

        Dim stringToSign As String = "GET" & vbLf & m_Destination & vbLf & "/onca/xml" & vbLf & canonicalQuery
        Dim hmac As New HMACSHA256(Encoding.UTF8.GetBytes(m_SecretKey))
        Dim signature As String = Convert.ToBase64String(hmac.ComputeHash(Encoding.UTF8.GetBytes(stringToSign)))

        Return "http://" & m_Destination & "/onca/xml?" & canonicalQuery & "&Signature=" & PercentEncodeRfc3986(signature)
    End Function

    ''' <summary>
    ''' Keeps A-Z, a-z, 0-9, "-", "_", "." and "~"; writes every other UTF-8 byte as %XX in upper
    ''' case.
    ''' </summary>
    Private Function PercentEncodeRfc3986(ByVal value As String) As String
        Dim result As New StringBuilder
        For Each b As Byte In Encoding.UTF8.GetBytes(value)
            If Unreserved.IndexOf(ChrW(b)) >= 0 Then
                result.Append(ChrW(b))
            Else
                result.Append("%" & b.ToString("X2"))
            End If
        Next
        Return result.ToString
    End Function

End Class
