' Stand-in for Chilkat's ActiveX CHILKATRSALib.ChilkatRsa: RSA PKCS#1 v1.5 signatures over a
' string, with .NET's RSA. Only what CFDI_x33 uses: UnlockComponent, ImportPrivateKey,
' ImportPublicKey (the <RSAKeyValue> XML of CHILKATCERTIFICATELib.privateKey/publicKey),
' Charset, EncodingMode ("base64" or "hex"), LittleEndian, SignStringENC, VerifyStringENC,
' LastErrorText. No licence: UnlockComponent accepts any code.
Imports System.Security.Cryptography
Imports System.Text

Namespace CHILKATRSALib

    Public Class ChilkatRsa
        Private _rsa As RSA
        ''' <summary>Text of the last failure, "" after a success.</summary>
        Public Property LastErrorText As String = ""
        ''' <summary>Encoding of the text to sign or verify, e.g. "utf-8".</summary>
        Public Property Charset As String = "utf-8"
        ''' <summary>Encoding of the signature: "hex", otherwise base64 on one line.</summary>
        Public Property EncodingMode As String = "base64"
        ''' <summary>True reverses the signature bytes; False (0) keeps the standard order.</summary>
        Public Property LittleEndian As Boolean = False

        ''' <summary>Accepts whatever code is passed.</summary>
        Public Function UnlockComponent(ByVal code As String) As Boolean
            Return True
        End Function

        Public Function ImportPrivateKey(ByVal xml As String) As Boolean
            Return Importa(xml)
        End Function

        Public Function ImportPublicKey(ByVal xml As String) As Boolean
            Return Importa(xml)
        End Function

        Private Function Importa(ByVal xml As String) As Boolean
            Try
                Dim r As RSA = New RSACryptoServiceProvider()
                r.FromXmlString(xml)
                _rsa = r
                LastErrorText = ""
                Return True
            Catch ex As Exception
                LastErrorText = "ImportKey: " & ex.Message
                Return False
            End Try
        End Function

        ''' <summary>Signs the bytes of text (in Charset) over the hash hashAlg ("SHA-256", "SHA-1", ...)
        ''' and returns the signature in EncodingMode; Nothing on failure.</summary>
        Public Function SignStringENC(ByVal text As String, ByVal hashAlg As String) As String
            Try
                If _rsa Is Nothing Then Throw New InvalidOperationException("No key imported.")
                Dim firma As Byte() = _rsa.SignData(Bytes(text), Hash(hashAlg), RSASignaturePadding.Pkcs1)
                If LittleEndian Then Array.Reverse(firma)
                LastErrorText = ""
                Return Codifica(firma)
            Catch ex As Exception
                LastErrorText = "SignStringENC: " & ex.Message
                Return Nothing
            End Try
        End Function

        ''' <summary>True when sig (in EncodingMode) is the signature of text with the imported key.</summary>
        Public Function VerifyStringENC(ByVal text As String, ByVal hashAlg As String, ByVal sig As String) As Boolean
            Try
                If _rsa Is Nothing Then Throw New InvalidOperationException("No key imported.")
                Dim firma As Byte() = Decodifica(If(sig, ""))
                If LittleEndian Then Array.Reverse(firma)
                If _rsa.VerifyData(Bytes(text), firma, Hash(hashAlg), RSASignaturePadding.Pkcs1) Then
                    LastErrorText = ""
                    Return True
                End If
                LastErrorText = "VerifyStringENC: the signature does not match."
            Catch ex As Exception
                LastErrorText = "VerifyStringENC: " & ex.Message
            End Try
            Return False
        End Function

        Private Function Bytes(ByVal text As String) As Byte()
            Return Encoding.GetEncoding(Charset).GetBytes(If(text, ""))
        End Function

        Private Shared Function Hash(ByVal nombre As String) As HashAlgorithmName
            Return New HashAlgorithmName(UCase(nombre).Replace("-", ""))
        End Function

        Private Function Codifica(ByVal datos As Byte()) As String
            If LCase(EncodingMode) = "hex" Then Return BitConverter.ToString(datos).Replace("-", "")
            Return Convert.ToBase64String(datos)
        End Function

        Private Function Decodifica(ByVal texto As String) As Byte()
            If LCase(EncodingMode) = "hex" Then
                Dim datos(texto.Length \ 2 - 1) As Byte
                For i As Integer = 0 To datos.Length - 1
                    datos(i) = Convert.ToByte(texto.Substring(i * 2, 2), 16)
                Next
                Return datos
            End If
            Return Convert.FromBase64String(texto)
        End Function
    End Class

End Namespace
