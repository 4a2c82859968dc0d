Imports System.IO
Imports System.Security.Cryptography
Imports System.Security.Cryptography.X509Certificates
Imports System.Text
Imports System.Xml.Linq
Imports System.Xml.Xsl
Imports Org.BouncyCastle.Asn1.Nist
Imports Org.BouncyCastle.Asn1.Pkcs
Imports Org.BouncyCastle.Asn1.X509
Imports Org.BouncyCastle.Crypto
Imports Org.BouncyCastle.Crypto.Generators
Imports Org.BouncyCastle.Crypto.Operators
Imports Org.BouncyCastle.Pkcs
Imports Org.BouncyCastle.Security
Imports Org.BouncyCastle.X509

''' <summary>
''' CFDI_x33: una factura de ingreso sellada cuyo Sello se verifica sobre la cadena original con la
''' llave pública del certificado, un recibo de pago, y una falla de validación con el mensaje del
''' esquema. La llave (.key PKCS#8 cifrada, DER) y el certificado (.cer DER) se hacen aquí con
''' BouncyCastle, como los del SAT.
''' </summary>
Public Class CfdiTests
    Private Const Clave As String = "12345678a"
    ''' <summary>
    ''' Expected in the sealed XML's NoCertificado attribute. The constructor encodes it into the
    ''' certificate's serial number, so the sealing code can only get it back from the certificate.
    ''' </summary>
    Private Const NoCertificado As String = "30001000000400002434"
    ''' <summary>
    ''' Password that encrypts the generated key file; SelladoReportaContrasenaIncorrecta relies on
    ''' any other password failing to decrypt it.
    ''' </summary>
    Private Shared ReadOnly Carpeta As String = Path.Combine(Path.GetTempPath(), "elraVia-cfdi")
    Private Shared ReadOnly Llave As String = Path.Combine(Carpeta, "prueba.key")
    Private Shared ReadOnly Cer As String = Path.Combine(Carpeta, "prueba.cer")
    ''' <summary>
    ''' Shared rather than per instance because xUnit builds a new class instance for every test.
    ''' The RSA key pair and both files are therefore generated at most once per process.
    ''' </summary>
    Private Shared _hechos As Boolean

    ''' <summary>Los archivos del SAT junto a las pruebas; la llave y el certificado, una vez por corrida.</summary>
    Public Sub New()
        ' Set before the early return so every instance points the library at the SAT folder
        ' beside the test binaries. VerificaSello loads its XSLT from the same folder.
        NetVariables.GlbRUTA_ARCHIVOS_SAT = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SAT")
        If _hechos Then Return
        Directory.CreateDirectory(Carpeta)
        Dim generador As New RsaKeyPairGenerator()
        ' A 2048-bit RSA pair; its private half goes into the .key file and its public half into
        ' the .cer.
        generador.Init(New KeyGenerationParameters(New SecureRandom(), 2048))
        Dim par As AsymmetricCipherKeyPair = generador.GenerateKeyPair()
        ' The serial is built from the hex of the ASCII digits, so each digit becomes two hex
        ' digits. For example, "30" gives bytes 0x33 0x30, which is "3330".
        Dim hacedor As New X509V3CertificateGenerator()
        ' El número de serie del SAT: 20 dígitos en ASCII.
        hacedor.SetSerialNumber(New Org.BouncyCastle.Math.BigInteger(BitConverter.ToString(Encoding.ASCII.GetBytes(NoCertificado)).Replace("-", ""), 16))
        hacedor.SetIssuerDN(New X509Name("CN=EMPRESA DEMO SA DE CV"))
        hacedor.SetSubjectDN(New X509Name("CN=EMPRESA DEMO SA DE CV"))
        ' Backdated one day so the certificate is already valid by the time the tests seal with
        ' it.
        hacedor.SetNotBefore(Date.UtcNow.AddDays(-1))
        hacedor.SetNotAfter(Date.UtcNow.AddYears(1))
        hacedor.SetPublicKey(par.Public)
        ' Self-signed with SHA-256/RSA and written as DER. VerificaSello reads these exact bytes
        ' back and compares their Base64 with the Certificado attribute.
        File.WriteAllBytes(Cer, hacedor.Generate(New Asn1SignatureFactory("SHA256WITHRSA", par.Private)).GetEncoded())
        ' PKCS#8 cifrada con PBES2 (PBKDF2 con HMAC-SHA256, aes-256-cbc), como la de openssl pkcs8 -topk8.
        Dim cifrada = EncryptedPrivateKeyInfoFactory.CreateEncryptedPrivateKeyInfo(NistObjectIdentifiers.IdAes256Cbc,
            PkcsObjectIdentifiers.IdHmacWithSha256, Clave.ToCharArray(), New Byte(7) {1, 2, 3, 4, 5, 6, 7, 8}, 2048, New SecureRandom(), par.Private)
        ' The encrypted PKCS#8 structure is written as DER, the form CreaFacturaXML receives
        ' together with Clave.
        File.WriteAllBytes(Llave, cifrada.GetEncoded())
        ' Set only after both files exist, so an exception earlier leaves the flag false and the
        ' next instance regenerates them.
        _hechos = True
    End Sub

    ''' <summary>Una factura de ingreso: un concepto con IVA trasladado y otro solo con retención de ISR.</summary>
    Private Shared Function Ingreso(ByVal regimenFiscal As String) As CFDI_x33
        Dim cfdi As New CFDI_x33
        ' The amounts must agree with the concepts below. Concept one is 2 × 500 = 1000 with 16%
        ' IVA = 160, and concept two is 500 with 10% ISR retained = 50. That gives a subtotal of
        ' 1500 and a total of 1500 + 160 − 50 = 1610.
        cfdi.Comprobante(CFDI_x33.VersionCFD.CFDv3_3, "101", Now, "03", 1500, 1610, "I", "PUE", "06600", "A")
        cfdi.AgregaEmisor("EKU9003173C9", "EMPRESA DEMO SA DE CV", regimenFiscal)
        cfdi.AgregaReceptor("XAXX010101000", "PUBLICO EN GENERAL", "G03")
        ' First concept: only a transferred IVA (002, 16%) on base 1000, with the retention flag
        ' False.
        cfdi.AgregaConcepto(2, "Pieza", "Silla de oficina", "H87", "56101703", 500, 1000, "SIL-01",
                            True, 160, "0.160000", "Tasa", "002", 1000,
                            False, 0, "", "", "", 0, False, Nothing, False, "", "0")
        ' Second concept: no transfer, only an ISR retention (001, 10%) of 50 on base 500.
        cfdi.AgregaConcepto(1, "Servicio", "Asesoría", "E48", "80101500", 500, 500, "",
                            False, 0, "", "", "", 0,
                            True, 50, "0.100000", "Tasa", "001", 500, False, Nothing, False, "", "0")
        ' Document-level totals must equal the sum over the concepts: 160 transferred and 50
        ' retained.
        cfdi.AgregaImpTraslado("002", 160, "0.160000", "Tasa")
        cfdi.AgregaImpRetencion("001", 50)
        Return cfdi
    End Function

    ''' <summary>Sella el comprobante en un archivo y lo devuelve leído.</summary>
    Private Shared Function Sella(ByVal cfdi As CFDI_x33, ByVal nombre As String) As XDocument
        Dim errores As String = ""
        Dim archivo As String = Path.Combine(Carpeta, nombre)
        ' The error text is passed as the assertion message so a failed seal shows why.
        Assert.True(cfdi.CreaFacturaXML(Llave, Clave, Cer, errores, archivo), errores)
        Assert.Equal("", errores)
        ' Reloaded from disk so the checks see exactly what was written, not the in-memory object.
        Return XDocument.Load(archivo)
    End Function

    ''' <summary>La cadena original del XML, hecha aquí con la hoja del SAT, y su Sello verificado
    ''' con la llave pública del certificado.</summary>
    Private Shared Sub VerificaSello(ByVal xml As XDocument)
        Dim hoja As New XslCompiledTransform()
        hoja.Load(Path.Combine(NetVariables.GlbRUTA_ARCHIVOS_SAT, "cadenaoriginal_3_3.xslt"))
        Dim salida As New StringWriter()
        ' The original string is rebuilt independently from the sealed XML with the SAT
        ' stylesheet.
        hoja.Transform(xml.CreateReader(), Nothing, salida)
        Dim cadena As String = salida.ToString()
        ' It must match the string the library stored in NetVariables.XmlCadenaOriginal while
        ' sealing, proving the library signed exactly this text.
        Assert.Equal(cadena, NetVariables.XmlCadenaOriginal)
        Assert.StartsWith("||3.3|", cadena)

        Dim certificado As New X509Certificate2(File.ReadAllBytes(Cer))
        Dim raiz As XElement = xml.Root
        Assert.Equal(NoCertificado, raiz.@NoCertificado)
        ' Certificado must be the Base64 of the same DER bytes that were written to the .cer file.
        Assert.Equal(Convert.ToBase64String(certificado.RawData), raiz.@Certificado)
        Dim publica As RSA = certificado.GetRSAPublicKey()
        ' Sello is checked as RSA PKCS#1 v1.5 over the SHA-256 of the UTF-8 original string, using
        ' only the certificate's public key.
        Assert.True(publica.VerifyData(Encoding.UTF8.GetBytes(cadena), Convert.FromBase64String(raiz.@Sello),
                                       HashAlgorithmName.SHA256, RSASignaturePadding.Pkcs1))
    End Sub

    <Fact>
    Public Sub FacturaDeIngresoSelladaYVerificada()
        Dim cfdi As CFDI_x33 = Ingreso("601")
        Dim xml As XDocument = Sella(cfdi, "ingreso.xml")
        VerificaSello(xml)

        Dim errores As String = ""
        ' Schema validation of the sealed document; the error text is shown if it fails.
        Assert.True(cfdi.ValidaXML(xml, CFDI_x33.VersionCFD.CFDv3_3, errores), errores)
        Dim cfdiNs As XNamespace = "http://www.sat.gob.mx/cfd/3"
        ' The only retention belongs to the second concept, so its Base is that concept's 500.
        Dim retencion As XElement = xml.Descendants(cfdiNs + "Retencion").First()
        Assert.Equal("500", retencion.@Base)
        Assert.Equal("1610", xml.Root.@Total)
        ' The fragment follows the second concept's fields, then its own retention (base 500, ISR,
        ' 10%, 50). After that come the document totals: ISR 50 retained, 50 total retained, IVA
        ' 16% 160, 160 total transferred, and the closing double bar.
        Assert.Contains("|80101500|1|E48|Servicio|Asesoría|500|500|500|001|Tasa|0.100000|50|001|50|50|002|Tasa|0.160000|160|160||",
                        NetVariables.XmlCadenaOriginal)
    End Sub

    <Fact>
    Public Sub ReciboDePagoConDosPagos()
        Dim cfdi As New CFDI_x33
        ' A payment receipt ("P") with zero amounts, no payment method or form, and currency XXX.
        ' The later Null check confirms FormaPago is left out of the root.
        cfdi.Comprobante(CFDI_x33.VersionCFD.CFDv3_3, "7", Now, "", 0, 0, "P", "", "06600", "P", c_Moneda:="XXX")
        cfdi.AgregaEmisor("EKU9003173C9", "EMPRESA DEMO SA DE CV", "601")
        cfdi.AgregaReceptor("XAXX010101000", "PUBLICO EN GENERAL", "P01")
        cfdi.AgregaConcepto(1, "", "Pago", "ACT", "84111506", 0, 0, "", False, 0, "", "", "", 0,
                            False, 0, "", "", "", 0, False, Nothing, False, "", "0", "P")
        ' Each related document is added before the payment it belongs to. The assertions below
        ' show document 100 in the first Pago and 101 in the second. Here the previous balance is
        ' 1690, 1000 is paid and 690 remains.
        cfdi.AgregaPagoDoctoRelacionado("A", "100", 690, 1000, 1690, "1", "PPD", "MXN", "0C5F8A4E-2B1D-4E6A-9C3B-7D8E9F0A1B2C")
        cfdi.AgregaComplementoPago("", "", "", "", "MXN", "", "03", 1000, Now.ToString())
        ' Second document: 580 owed and 580 paid, so nothing remains.
        cfdi.AgregaPagoDoctoRelacionado("A", "101", 0, 580, 580, "1", "PPD", "MXN", "1D6E9B5F-3C2E-4F7B-8D4C-8E9F0A1B2C3D")
        cfdi.AgregaComplementoPago("", "", "", "", "MXN", "", "02", 580, Now.ToString())
        Dim xml As XDocument = Sella(cfdi, "pago.xml")
        VerificaSello(xml)

        Dim errores As String = ""
        Assert.True(cfdi.ValidaXML(xml, CFDI_x33.VersionCFD.CFDv3_3, errores), errores)
        Dim pago10 As XNamespace = "http://www.sat.gob.mx/Pagos"
        ' The payments complement must appear exactly once, with version 1.0.
        Assert.Equal("1.0", xml.Descendants(pago10 + "Pagos").Single().@Version)
        Dim pagos As XElement() = xml.Descendants(pago10 + "Pago").ToArray()
        Assert.Equal(2, pagos.Length)
        Assert.Equal({"100"}, pagos(0).Elements(pago10 + "DoctoRelacionado").Select(Function(d) d.@Folio).ToArray())
        Assert.Equal({"101"}, pagos(1).Elements(pago10 + "DoctoRelacionado").Select(Function(d) d.@Folio).ToArray())
        ' FechaPago is passed as culture-formatted Now.ToString(), yet must come out as ISO date
        ' and time with no fraction or offset.
        Assert.Matches("^\d{4}-\d{2}-\d{2}T\d{2}:\d{2}:\d{2}$", pagos(1).@FechaPago)
        Assert.Null(xml.Root.@FormaPago)
        ' The Pagos namespace must be paired with its XSD in xsi:schemaLocation.
        Assert.Contains("http://www.sat.gob.mx/Pagos http://www.sat.gob.mx/sitio_internet/cfd/Pagos/Pagos10.xsd",
                        xml.Root.Attribute(XName.Get("schemaLocation", "http://www.w3.org/2001/XMLSchema-instance")).Value)
    End Sub

    <Fact>
    Public Sub ValidacionReportaAtributoFaltante()
        ' Un régimen fiscal vacío se quita del XML al sellar: el Emisor queda sin su atributo requerido.
        Dim cfdi As CFDI_x33 = Ingreso("")
        ' Sella asserts an error-free seal, so the missing regime only surfaces in schema
        ' validation.
        Dim xml As XDocument = Sella(cfdi, "sin_regimen.xml")
        Dim errores As String = ""
        Assert.False(cfdi.ValidaXML(xml, CFDI_x33.VersionCFD.CFDv3_3, errores))
        ' The validator's own text must reach the caller through errores.
        Assert.Contains("The required attribute 'RegimenFiscal' is missing", errores)
    End Sub

    <Fact>
    Public Sub SelladoReportaContrasenaIncorrecta()
        Dim errores As String = ""
        ' A wrong password makes sealing return False instead of throwing.
        Assert.False(Ingreso("601").CreaFacturaXML(Llave, "otra", Cer, errores, Path.Combine(Carpeta, "mala.xml")))
        ' The error is reported with the private-key prefix.
        Assert.StartsWith("Llave privada:", errores)
    End Sub
End Class
