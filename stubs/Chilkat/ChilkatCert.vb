' Stand-in for Chilkat's ActiveX CHILKATCERTIFICATELib: ChilkatCert (an X.509 certificate, DER or
' PEM, through .NET's X509Certificate2), privateKey (the SAT's .key, an encrypted PKCS#8 DER file,
' opened with BouncyCastle) and publicKey. Keys travel as .NET <RSAKeyValue> XML, as in Chilkat.
' Only what CFDI_x33 uses.
Imports System.IO
Imports System.Security.Cryptography
Imports System.Security.Cryptography.X509Certificates
Imports Org.BouncyCastle.Asn1.Pkcs
Imports Org.BouncyCastle.Crypto.Parameters
Imports Org.BouncyCastle.Security

Namespace CHILKATCERTIFICATELib

    Public Class ChilkatCert
        Private _cert As X509Certificate2
        Public Property LastErrorText As String = ""

        ''' <summary>Loads a DER or PEM certificate file.</summary>
        Public Function LoadFromFile(ByVal path As String) As Boolean
            Try
                _cert = New X509Certificate2(File.ReadAllBytes(path))
                LastErrorText = ""
                Return True
            Catch ex As Exception
                LastErrorText = "LoadFromFile: " & ex.Message
                Return False
            End Try
        End Function

        ''' <summary>True (-1) once the validity period has ended.</summary>
        Public ReadOnly Property Expired As Boolean
            Get
                Return Date.Now > _cert.NotAfter
            End Get
        End Property

        Public ReadOnly Property ValidTo As Date
            Get
                Return _cert.NotAfter
            End Get
        End Property

        ''' <summary>The serial number as hex digits, most significant byte first.</summary>
        Public ReadOnly Property SerialNumber As String
            Get
                Return _cert.SerialNumber
            End Get
        End Property

        ''' <summary>The DER certificate in base64, on one line.</summary>
        Public Function GetEncoded() As String
            Return Convert.ToBase64String(_cert.RawData)
        End Function

        Public Function ExportPublicKey() As publicKey
            Return New publicKey(_cert.PublicKey.Key.ToXmlString(False))
        End Function
    End Class

    Public Class publicKey
        Private ReadOnly _xml As String

        Public Sub New()
            _xml = ""
        End Sub

        Friend Sub New(ByVal xml As String)
            _xml = xml
        End Sub

        ''' <summary>The key as <RSAKeyValue> XML (Modulus, Exponent).</summary>
        Public Function GetXml() As String
            Return _xml
        End Function
    End Class

    Public Class privateKey
        Private _xml As String = ""
        Public Property LastErrorText As String = ""

        ''' <summary>Loads an encrypted PKCS#8 key (DER, or PEM "ENCRYPTED PRIVATE KEY") with its password.</summary>
        Public Function LoadPkcs8EncryptedFile(ByVal path As String, ByVal password As String) As Boolean
            Try
                Dim datos As Byte() = File.ReadAllBytes(path)
                Dim texto As String = Text.Encoding.ASCII.GetString(datos)
                If texto.Contains("-----BEGIN") Then
                    Dim lineas = texto.Split({vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries).Where(Function(l) Not l.StartsWith("-----"))
                    datos = Convert.FromBase64String(String.Concat(lineas))
                End If
                Dim llave = PrivateKeyFactory.DecryptKey(If(password, "").ToCharArray(), EncryptedPrivateKeyInfo.GetInstance(datos))
                Dim rsa As New RSACryptoServiceProvider()
                rsa.ImportParameters(DotNetUtilities.ToRSAParameters(CType(llave, RsaPrivateCrtKeyParameters)))
                _xml = rsa.ToXmlString(True)
                LastErrorText = ""
                Return True
            Catch ex As Exception
                _xml = ""
                LastErrorText = "LoadPkcs8EncryptedFile: " & ex.Message
                Return False
            End Try
        End Function

        ''' <summary>The key as <RSAKeyValue> XML, private parts included.</summary>
        Public Function GetXml() As String
            Return _xml
        End Function
    End Class

End Namespace
