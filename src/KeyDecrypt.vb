Imports System.Xml

Namespace KeyDecrypt

    ''' <summary>
    ''' A .key file holds the ticket key's RSA public key XML (RSAKeyValue with Modulus and
    ''' Exponent) encoded as Base64. Decode turns the text back into that XML. A text that is not
    ''' Base64 or not XML throws, and the caller's Catch blocks give the verdict.
    ''' </summary>
    Public Class Decrypt

        Private sText As String
        Private xmlOut As XmlDocument = New XmlDocument

        Public Sub New(ByVal Text As String)
            sText = Text
        End Sub

        Public Sub Decode()
            xmlOut.LoadXml(System.Text.Encoding.UTF8.GetString(System.Convert.FromBase64String(sText)))
        End Sub

        ReadOnly Property OutXML() As XmlDocument
            Get
                Return xmlOut
            End Get
        End Property
    End Class
End Namespace
