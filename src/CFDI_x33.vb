' Builds a CFDI 3.3 comprobante in memory from a series of calls, writes it to an XML file, and
' seals it with a private key and certificate. Comprobante sets the header, and the Agrega methods
' fill class-level objects and lists that CreaXML joins into the single Comprobante instance.
' CreaFacturaXML serializes that instance, reloads it as an XDocument and passes it to SellarXML.
' SellarXML adds the certificate attributes, builds the original string through an XSLT, signs it
' with SHA-256 and checks the signature against the certificate's public key. The concept, tax and
' payment lists only grow, so one instance builds one document. ValidaXML separately checks any
' XDocument against a local XSD.
Imports System.IO
Imports System.Security.Cryptography.X509Certificates
Imports System.Xml.Serialization
Imports System.Xml
Imports CHILKATRSALib
Imports CHILKATCERTIFICATELib
Imports System.Text
Imports System.Xml.Xsl
Imports System.Xml.Linq
Imports System.Xml.Schema

Public Class CFDI_x33

    ''' <summary>
    ''' Only one version exists; ValidaXML uses it to choose the XSD file.
    ''' </summary>
    Public Enum VersionCFD
        CFDv3_3
    End Enum

    ''' <summary>
    ''' The root object that Comprobante fills; CreaXML attaches the other parts to this same
    ''' instance and returns it.
    ''' </summary>
    Dim cComprobante As New Comprobante
    Dim cEmisor As New ComprobanteEmisorv3
    Dim cReceptor As New ComprobanteReceptorv3
    ''' <summary>
    ''' Rebuilt from the Conceptos list after every AgregaConcepto call, so it always holds every
    ''' concept added so far.
    ''' </summary>
    Dim cConceptos() As ComprobanteConceptov3
    Dim cComplemento As New ComprobanteComplementov3
    ''' <summary>
    ''' Stays Nothing until AgregaComplementoPago runs; CreaXML checks this to choose between the
    ''' payment complement and the plain one.
    ''' </summary>
    Dim cComplementoPagos As ComprobanteComplementov3
    Dim cImpuestos As New ComprobanteImpuestosv3
    Dim cCFDIRelacionados As New ComprobanteCfdiRelacionadosv3
    Dim cPagos As New Pagos
    Dim cSchema As String
    Dim Tasa As Double
    Dim Conceptos As New List(Of ComprobanteConceptov3)
    Dim cPagosPago As New List(Of PagosPagov3)
    Dim cPagoDoctoRelacionado As New List(Of PagosPagoDoctoRelacionadov3)
    Dim Traslados As New List(Of ComprobanteImpuestosTrasladov3)
    Dim Retenciones As New List(Of ComprobanteImpuestosRetencionv3)
    ''' <summary>
    ''' Collects every schema validation message for one ValidaXML run; it is cleared at the start
    ''' of each run.
    ''' </summary>
    Dim TotErrores As New StringBuilder

    ''' <summary>
    ''' Builds a new table on every read, keyed "CFDv33" and "Pagos10". Each value is a namespace
    ''' and XSD location pair in the form xsi:schemaLocation expects.
    ''' </summary>
    Public ReadOnly Property Schema As Hashtable
        Get
            Dim cSchema As New Hashtable
            cSchema.Add("CFDv33", "http://www.sat.gob.mx/cfd/3  http://www.sat.gob.mx/sitio_internet/cfd/3/cfdv33.xsd")
            cSchema.Add("Pagos10", "http://www.sat.gob.mx/Pagos http://www.sat.gob.mx/sitio_internet/cfd/Pagos/Pagos10.xsd")
            Return cSchema
        End Get
    End Property

    ''' <summary>
    ''' Joins the parts gathered by the public methods into cComprobante. CfdiRelacionados is
    ''' attached only when a relation type is set. Impuestos is attached only when either total is
    ''' nonzero, so a comprobante with no tax calls has no Impuestos node.
    ''' </summary>
    Private Function CreaXML() As Comprobante

        CreaXML = cComprobante
        With CreaXML
            If RTrim(cCFDIRelacionados.TipoRelacion) <> "" Then
                .CfdiRelacionados = cCFDIRelacionados
            End If
            .Emisor = cEmisor
            .Receptor = cReceptor
            .Conceptos = cConceptos
            If cImpuestos.TotalImpuestosRetenidos <> 0 Or cImpuestos.TotalImpuestosTrasladados <> 0 Then
                .Impuestos = cImpuestos
            End If
            'si se trata d ecomplemento se indica si es pago
            If cComplementoPagos IsNot Nothing Then
                .Complemento = cComplementoPagos
                ' Overrides the location set in Comprobante so that both pairs, CFD first and then
                ' Pagos, appear in one space-separated value.
                .schemaLocation = String.Join(" ", Me.Schema("CFDv33"), Me.Schema("Pagos10"))
            Else
                .Complemento = cComplemento
            End If
        End With
    End Function

    ''' <summary>
    ''' Must run before CreaFacturaXML, because CreaXML serializes whatever header values
    ''' cComprobante holds. Certificado, NoCertificado and Sello are set to empty strings here and
    ''' are filled later by AgregaCertificado and SellarXML on the serialized document.
    ''' </summary>
    Public Sub Comprobante(ByVal Version As CFDI_x33.VersionCFD, ByVal folio As String, ByVal fecha As Date, ByVal cFormaDePago As String,
                           ByVal SubTotal As Double, ByVal Total As Double, ByVal c_TipoDeComprobante As String, ByVal c_MetodoPago As String,
                           ByVal c_CodigoPostal As String, Optional serie As String = "", Optional ByVal TipoDeCambio As String = "", _
                           Optional ByVal CondicionesDePago As String = "", Optional ByVal descuento As Double = 0, Optional ByVal motivoDescuento As String = "", _
                           Optional ByVal c_Moneda As String = "MXN", _
                           Optional ByVal NumCtaPago As String = "", Optional ByVal FolioFiscalOrig As String = "",
                           Optional SerieFolioFiscalOrig As String = "", Optional ByVal FechaFolioFiscalOrig As Date? = Nothing)

        With cComprobante
            .Version = "3.3"
            .schemaLocation = Me.Schema("CFDv33")
            .LugarExpedicion = c_CodigoPostal
            .Fecha = fecha
            If Len(Trim(c_MetodoPago)) > 0 Then
                .MetodoPagoSpecified = True
                .MetodoPago = c_MetodoPago
            End If
            ' FormaPago is written only when one is given (a payment receipt "P" has none).
            If Len(Trim(cFormaDePago)) > 0 Then
                .FormaPagoSpecified = True
                .FormaPago = cFormaDePago
            End If

            .TipoDeComprobante = c_TipoDeComprobante
            .CondicionesDePago = CondicionesDePago
            .Total = Total
            .SubTotal = SubTotal
            .Moneda = c_Moneda
            ' The exchange rate is written for any currency other than MXN or XXX, after trimming
            ' and upper-casing. For example, "usd " becomes "USD", so TipoDeCambio is parsed with
            ' CDec and marked specified.
            If Trim(UCase(c_Moneda)) <> "MXN" And Trim(UCase(c_Moneda)) <> "XXX" Then
                .TipoCambioSpecified = True
                .TipoCambio = CDec(TipoDeCambio)
            Else
                .TipoCambioSpecified = False
            End If
            .Certificado = ""
            .NoCertificado = ""
            .Sello = ""
            .Folio = folio
            .Serie = serie
            ' A zero or negative discount leaves DescuentoSpecified false, so the serializer omits
            ' the attribute.
            If descuento > 0 Then
                .DescuentoSpecified = True
                .Descuento = descuento
            End If

        End With
    End Sub
    ''' <summary>
    ''' Replaces any earlier related set rather than adding to it, and turns each UUID into one
    ''' CfdiRelacionado entry.
    ''' </summary>
    Public Sub AgregaCfdiRelacionados(ByVal sUUID() As String, ByVal TipoRelacion As String)
        Dim cCFDIRelacionados As New ComprobanteCfdiRelacionadosv3
        With cCFDIRelacionados
            .TipoRelacion = TipoRelacion
            Dim lCFDIRelacionados As New List(Of ComprobanteCfdiRelacionadosCfdiRelacionadov3)()
            For Each sUID As String In sUUID
                lCFDIRelacionados.Add(New ComprobanteCfdiRelacionadosCfdiRelacionadov3 With {.UUID = sUID})
            Next
            .CfdiRelacionado = lCFDIRelacionados.ToArray()
        End With
        ' The local variable shadows the field of the same name, so this assignment is what makes
        ' the new set visible to CreaXML.
        Me.cCFDIRelacionados = cCFDIRelacionados
    End Sub
    Public Sub AgregaEmisor(ByVal RFC As String, ByVal Nombre As String, _
                            ByVal c_RegimenFiscal As String)

        With cEmisor
            .Rfc = RFC
            .Nombre = Nombre
            .RegimenFiscal = c_RegimenFiscal


        End With
    End Sub


    Public Sub AgregaReceptor(ByVal RFC As String, ByVal Nombre As String, ByVal UsoCFDI As String)

        With cReceptor
            .Rfc = RFC
            .Nombre = Nombre
            .UsoCFDI = UsoCFDI

        End With
    End Sub

    ''' <summary>
    ''' Appends one concept per call, carrying at most one transfer tax and one retention. The two
    ''' are controlled by b_t_Imp and b_r_Imp, and the concept's Impuestos stays Nothing when
    ''' neither is set.
    ''' </summary>
    Public Sub AgregaConcepto(ByVal Cantidad As Double, _
                              ByVal Unidad As String, _
                              ByVal Descripcion As String, ByVal ClaveUnidad As String, ByVal ClaveProServ As String, _
                              ByVal ValorUnitario As Double, ByVal Importe As Double, _
                              ByVal NoIdentificacion As String, _
                              ByVal b_t_Imp As Boolean, _
                              ByVal t_ImpImporte As Double, _
                              ByVal t_c_TasaOCuota As String, _
                              ByVal t_c_TipoFactor As String, _
                              ByVal t_c_Impuesto As String, _
                              ByVal t_Base As Double, _
                              ByVal b_r_Imp As Boolean, _
                              ByVal r_ImpImporte As Double, _
                              ByVal r_c_TasaOCuota As String, _
                              ByVal r_c_TipoFactor As String, _
                              ByVal r_c_Impuesto As String, _
                              ByVal r_Base As Double, _
                              ByVal b_infAduanera As Boolean, ByVal ia_NumeroPedimento() As String, _
                              ByVal b_ctaPredial As Boolean, ByVal cuentaPredial As String, _
                              ByVal descuento As String,
                              Optional ByRef c_TipoDeComprobante As String = "")

        Dim concepImpuestosTraslados As New List(Of ComprobanteConceptoImpuestosTrasladov3)
        Dim concepImpuestosRetenciones As New List(Of ComprobanteConceptoImpuestosRetencionv3)
        Dim concepImpuestos As ComprobanteConceptoImpuestosv3 = Nothing
        If b_t_Imp Then
            concepImpuestos = New ComprobanteConceptoImpuestosv3
            ' For TipoFactor "Exento", Importe and TasaOCuota are marked unspecified so the
            ' serializer leaves them out; the rate string is still parsed by CDec.
            concepImpuestosTraslados.Add(New ComprobanteConceptoImpuestosTrasladov3 With {.ImporteSpecified = (t_c_TipoFactor <> "Exento"), .Importe = t_ImpImporte, _
            .TasaOCuotaSpecified = (t_c_TipoFactor <> "Exento"), .TasaOCuota = CDec(t_c_TasaOCuota), .TipoFactor = t_c_TipoFactor, .Impuesto = t_c_Impuesto, .Base = t_Base})
            concepImpuestos.Traslados = concepImpuestosTraslados.ToArray()
        Else
            concepImpuestosTraslados = Nothing
        End If
        If b_r_Imp Then
            ' A retention without a transfer still needs the Impuestos container, so it is created
            ' here if the transfer branch did not create it.
            If concepImpuestos Is Nothing Then concepImpuestos = New ComprobanteConceptoImpuestosv3
            concepImpuestosRetenciones.Add(New ComprobanteConceptoImpuestosRetencionv3 With {.Importe = r_ImpImporte, .TasaOCuota = CDec(r_c_TasaOCuota), _
            .TipoFactor = r_c_TipoFactor, .Impuesto = r_c_Impuesto, .Base = r_Base})
            concepImpuestos.Retenciones = concepImpuestosRetenciones.ToArray()
        Else
            concepImpuestosRetenciones = Nothing
        End If

        Dim cConceptoInformacionAduanera As New List(Of ComprobanteConceptoInformacionAduanerav3)
        Dim infoAduanera As ComprobanteConceptoInformacionAduanerav3
        ' Each pedimento number becomes its own InformacionAduanera entry; when the flag is false
        ' the concept gets an empty array.
        If b_infAduanera Then
            'debe de aceptar más de un pedimento
            For Each Pedimento As String In ia_NumeroPedimento
                infoAduanera = New ComprobanteConceptoInformacionAduanerav3
                infoAduanera.NumeroPedimento = Pedimento
                cConceptoInformacionAduanera.Add(infoAduanera)
            Next
        End If

        Dim objCuentaPredial As New ComprobanteConceptoCuentaPredialv3
        ' When the flag is false, CuentaPredial is set to Nothing so no node is serialized.
        If b_ctaPredial Then
            objCuentaPredial.Numero = cuentaPredial
        Else
            objCuentaPredial = Nothing
        End If

        ' For a payment receipt "P", the concept has zero amounts and the fixed description
        ' "Pago", and taxes, customs data, property account and discount are ignored.
        If c_TipoDeComprobante = "P" Then
            Me.Conceptos.Add(New ComprobanteConceptov3 With {.Importe = 0, .ValorUnitario = 0, _
                                                             .Descripcion = "Pago", _
                                                             .Cantidad = Cantidad, _
                                                             .ClaveUnidad = ClaveUnidad, _
                                                             .ClaveProdServ = ClaveProServ})

        Else
            Dim auxDescuento As Decimal = Nothing
            Dim auxDescuentoSpecified As Boolean = False

            ' The discount arrives as a string and is converted with CDec. Only a value above zero
            ' marks Descuento as specified.
            If CDec(descuento) > 0 Then
                auxDescuento = CDec(descuento)
                auxDescuentoSpecified = True
            Else
                auxDescuento = CDec(descuento)
                auxDescuentoSpecified = False
            End If

            Me.Conceptos.Add(New ComprobanteConceptov3 With {.Importe = Importe, .ValorUnitario = ValorUnitario, _
                                                             .Descripcion = Descripcion, _
                                                             .Unidad = Unidad, _
                                                             .Cantidad = Cantidad, _
                                                             .NoIdentificacion = NoIdentificacion, _
                                                             .ClaveUnidad = ClaveUnidad, _
                                                             .ClaveProdServ = ClaveProServ, _
                                                             .Impuestos = concepImpuestos, _
                                                             .InformacionAduanera = cConceptoInformacionAduanera.ToArray(), _
                                                             .CuentaPredial = objCuentaPredial, _
                                                             .Descuento = auxDescuento, _
                                                             .DescuentoSpecified = auxDescuentoSpecified})

        End If
        ' Copies the whole list again on each call; cConceptos is what CreaXML attaches.
        Me.cConceptos = Conceptos.ToArray()

    End Sub

    ''' <summary>
    ''' Each call appends one Pago and then serializes the full Pagos object again, so the
    ''' complement always holds every payment added so far.
    ''' </summary>
    Public Sub AgregaComplementoPago( _
                                  ByVal CtaBeneficiario As String, _
                                  ByVal RFC_CtaBeneficiario As String, _
                                  ByVal CtaOrdenante As String, _
                                  ByVal RFC_CtaOrdenante As String, _
                                  ByVal MonedaP As String, ByVal TCambioP As String, _
                                  ByVal formaDePago As String, _
                                  ByVal MontoPago As Double, ByVal fecha As String)


        Dim PagosPago As New PagosPagov3
        With PagosPago
            ' The four bank fields are written only when the trimmed ordering account has at least
            ' 10 characters. A shorter or blank account leaves all four unset.
            If Len(Trim(CtaOrdenante)) >= 10 Then
                .CtaOrdenante = CtaOrdenante
                .CtaBeneficiario = CtaBeneficiario
                .RfcEmisorCtaBen = RFC_CtaBeneficiario
                .RfcEmisorCtaOrd = RFC_CtaOrdenante
            End If
            .FechaPago = CDate(fecha)
            .FormaDePagoP = formaDePago
            .Monto = MontoPago
            .MonedaP = MonedaP
            ' Uses the same rule as the header: TipoCambioP is written only for currencies other
            ' than MXN and XXX.
            If Trim(UCase(MonedaP)) <> "MXN" And Trim(UCase(MonedaP)) <> "XXX" Then
                .TipoCambioPSpecified = True
                .TipoCambioP = CDec(TCambioP)
            Else
                .TipoCambioPSpecified = False
            End If
            ' Takes the related documents added since the previous payment, so
            ' AgregaPagoDoctoRelacionado must run before this call.
            .DoctoRelacionado = Me.cPagoDoctoRelacionado.ToArray()
            Me.cPagoDoctoRelacionado.Clear()
        End With

        'se agrega el objeto
        cPagosPago.Add(PagosPago)

        'se agrega la lista a la clase principal
        cPagos.Pago = cPagosPago.ToArray()

        ' A new complement replaces the previous one on every call, and this is what switches
        ' CreaXML to the payment branch.
        cComplementoPagos = New ComprobanteComplementov3

        ' Pagos is serialized into a separate XmlDocument with the pago10 prefix so it can be
        ' embedded as raw XML. Closing the writer commits the appended nodes to xmlDoc2.
        Dim xmlDoc2 As New XmlDocument()
        Dim ns As New XmlSerializerNamespaces()
        ns.Add("pago10", "http://www.sat.gob.mx/Pagos")
        ns.Add("xsi", "http://www.w3.org/2001/XMLSchema-instance")
        Dim XmlCompl As XmlWriter = xmlDoc2.CreateNavigator().AppendChild()
        Dim serial As New XmlSerializer(GetType(Pagos))
        serial.Serialize(XmlCompl, cPagos, ns)
        XmlCompl.Close()

        Dim elements As XmlElement() = New XmlElement(1) {}
        ' The Pagos root goes into the Any slot, which the Comprobante serializer writes as-is
        ' inside Complemento.
        elements(0) = xmlDoc2.DocumentElement
        cComplementoPagos.Any = elements

    End Sub

    ''' <summary>
    ''' Queues one related document for the next AgregaComplementoPago call. The three amount flags
    ''' are forced true, so the amounts are written even when they are zero.
    ''' </summary>
    Public Sub AgregaPagoDoctoRelacionado(ByVal Serie As String, ByVal Folio As String,
                                         ByVal ImpSaldoInsoluto As Double, ByVal ImpPagado As Double,
                                         ByVal ImpSaldoAnt As Double, ByVal NumParcialidad As String,
                                         ByVal MetodoDePagoDR As String, ByVal MonedaDR As String,
                                         ByVal IdDocumento As String)

        Me.cPagoDoctoRelacionado.Add(New PagosPagoDoctoRelacionadov3 With {.Folio = Folio, .Serie = Serie, _
                                                                          .ImpSaldoInsolutoSpecified = True, .ImpSaldoInsoluto = ImpSaldoInsoluto, _
                                                                          .ImpPagadoSpecified = True, .ImpPagado = ImpPagado, _
                                                                          .ImpSaldoAntSpecified = True, .ImpSaldoAnt = ImpSaldoAnt, _
                                                                          .NumParcialidad = NumParcialidad, .MetodoDePagoDR = MetodoDePagoDR, _
                                                                          .MonedaDR = MonedaDR, .IdDocumento = IdDocumento})

        'la clase pagosPago se agrega en  AgregaComplementoPago

    End Sub
    ''' <summary>
    ''' A zero Importe is ignored entirely, so no Traslado is added and the total is not touched.
    ''' </summary>
    Public Sub AgregaImpTraslado(ByVal Impuesto As String, ByVal Importe As Double, ByVal TasaOCuota As String, ByVal TipoFactor As String)


        If Importe <> 0 Then
            Me.Traslados.Add(New ComprobanteImpuestosTrasladov3 With {.Impuesto = Impuesto, .Importe = Importe, _
                                                                     .TasaOCuota = CDec(TasaOCuota), .TipoFactor = TipoFactor})


            'se agrega la lista a la clase principal
            With cImpuestos

                .Traslados = Me.Traslados.ToArray()
                ' The total is recomputed from every transfer added so far. For example, transfers
                ' of 16.0 and 8.0 give 24.0.
                .TotalImpuestosTrasladados = .Traslados.Sum(Function(n) n.Importe)
                .TotalImpuestosTrasladadosSpecified = True
            End With
        End If


    End Sub

    ''' <summary>
    ''' Unlike transfers, there is no zero check: a zero retention is still listed. Impuestos is
    ''' only attached by CreaXML if some total is nonzero.
    ''' </summary>
    Public Sub AgregaImpRetencion(ByVal Impuesto As String, ByVal Importe As Double)


        Me.Retenciones.Add(New ComprobanteImpuestosRetencionv3 With {.Impuesto = Impuesto, .Importe = Importe})

        'se agrega la lista a la clase principal
        With cImpuestos
            .Retenciones = Me.Retenciones.ToArray()
            ' The total is recomputed over all retentions on each call, in the same way as for
            ' transfers.
            .TotalImpuestosRetenidos = .Retenciones.Sum(Function(n) n.Importe)
            .TotalImpuestosRetenidosSpecified = True
        End With
    End Sub

    ''' <summary>
    ''' Call after all the Agrega methods. The target file is deleted and rewritten, and the saved
    ''' result is the sealed document.
    ''' </summary>
    Public Function CreaFacturaXML(ByVal KeyFile As String, ByVal Pass As String, _
                                   ByVal CerFile As String, ByRef Errores As String, ByVal RutaXml As String) As Boolean
        CreaFacturaXML = False

        Dim c As Comprobante = CreaXML()
        Dim ArchivoXml As String = Path.Combine(RutaXml)

        If File.Exists(ArchivoXml) Then
            File.Delete(ArchivoXml)
        End If

        ' The cfdi prefix is mapped to the CFD namespace so the elements serialize as
        ' cfdi:Comprobante and its children.
        Dim xmlWr1 As New XmlTextWriter(ArchivoXml, Encoding.UTF8)
        Dim xmlnames As New XmlSerializerNamespaces
        xmlnames.Add("cfdi", "http://www.sat.gob.mx/cfd/3")
        xmlnames.Add("xsi", "http://www.w3.org/2001/XMLSchema-instance")
        Dim lXmlSerializer As New XmlSerializer(GetType(Comprobante))
        lXmlSerializer.Serialize(xmlWr1, c, xmlnames)
        xmlWr1.Close()

        ' The file is reloaded as an XDocument because sealing edits root attributes through LINQ
        ' to XML.
        Dim XMLstring As XDocument = XDocument.Load(ArchivoXml)
        ' Returns True only when sealing succeeds; otherwise Errores tells why.
        Errores = SellarXML(KeyFile, Pass, CerFile, XMLstring)
        CreaFacturaXML = (Errores = "")
        ' The file is saved even when sealing returned an error, so it then holds only the
        ' attributes set before the failure.
        XMLstring.Save(ArchivoXml)
    End Function


    ''' <summary>
    ''' Changes the element in place and returns the same element. Attributes are walked from last
    ''' to first, and the previous attribute is captured before a removal so the walk can continue.
    ''' </summary>
    Private Function RemoveAllemptys(ByVal el As XElement,
         Optional ByVal includeChildNodes As Boolean = False) As XElement


        Dim att As XAttribute = el.LastAttribute, prev As XAttribute
        While att IsNot Nothing
            prev = att.PreviousAttribute
            'ya que si no se más el sello, tiene que incluirse aunque sea nulo
            If att.Value = "" Then
                ' Sello is kept even when empty so it is still present when the signature is
                ' written into it later.
                If att.Name <> "Sello" Then att.Remove()
            End If
            att = prev
        End While
        ' Descendants already reaches every depth, so each descendant is cleaned only at its own
        ' level.
        If includeChildNodes Then
            For Each cEl As XElement In el.Descendants()
                RemoveAllemptys(cEl, False)
            Next
        End If
        Return el
    End Function


    ''' <summary>
    ''' Returns True when no validation message was raised; otherwise it returns False and puts all
    ''' messages, one per line, in Errores.
    ''' </summary>
    Public Function ValidaXML(ByVal xml As XDocument, ByVal Version As VersionCFD,
                          ByRef Errores As String,
                          Optional ByVal xsdNameSpace As String = "") As Boolean
        Dim result As Boolean = True
        'origen: http://stackoverflow.com/questions/9042706/using-xml-schema-to-check-validate-my-xml-document-in-c-sharp
        Dim settings As System.Xml.XmlReaderSettings = New XmlReaderSettings
        ' An empty or missing namespace falls back to the CFD 3.3 namespace.
        If String.IsNullOrEmpty(xsdNameSpace) Then xsdNameSpace = "http://www.sat.gob.mx/cfd/3"
        Dim strPath As String = NetVariables.GlbRUTA_ARCHIVOS_SAT
        Dim archivoXSD As String = ""

        Select Case Version
            Case CFDI_x33.VersionCFD.CFDv3_3
                ' The schema is read from the folder configured in
                ' NetVariables.GlbRUTA_ARCHIVOS_SAT, not from the web.
                archivoXSD = Path.Combine(strPath, "cfdv33_local.xsd") 'no se localiza el xsd en la web de soporte
        End Select

        settings.Schemas.Add(xsdNameSpace, archivoXSD)

        settings.ValidationType = ValidationType.Schema
        settings.ValidationFlags = XmlSchemaValidationFlags.ReportValidationWarnings
        ' With a handler attached, errors and warnings are appended instead of thrown, so reading
        ' continues and every message is collected.
        AddHandler settings.ValidationEventHandler, AddressOf settings_ValidationEventHandler

        TotErrores.Clear()
        ' The document is saved to a temp file and read back with a validating reader. The empty
        ' loop only drives the reader through the document.
        Dim tempPath As String = IO.Path.GetTempFileName
        xml.Save(tempPath)

        Using reader As XmlReader = XmlReader.Create(tempPath, settings)
            Do While reader.Read
            Loop
        End Using
        File.Delete(tempPath)

        If TotErrores.ToString <> "" Then
            result = False
            Errores = TotErrores.ToString
        End If
        Return result
    End Function

    ''' <summary>
    ''' Each message gets its own CR LF-terminated line in TotErrores.
    ''' </summary>
    Private Sub settings_ValidationEventHandler(ByVal sender As Object, ByVal e As System.Xml.Schema.ValidationEventArgs)
        TotErrores.Append(e.Message & vbCrLf)
    End Sub

    ''' <summary>
    ''' Returns the transform's text output, or Nothing when a failure happens before the result is
    ''' read. The caller's document is changed too, since the root passed to RemoveAllemptys is the
    ''' caller's own element.
    ''' </summary>
    Public Function GetCadenaOriginalv3(ByVal XMLstring As XDocument, ByVal fileXSLT As String) As String
        ' On any runtime error, a message box shows the description and the function returns
        ' whatever value had been assigned to it so far.
        On Error GoTo L0

        Dim xContenido As XElement = XMLstring.Root
        ' Empty attributes, except Sello, are dropped first, so only attributes with values reach
        ' the transform.
        RemoveAllemptys(xContenido, True)
        Dim tempPath As String = IO.Path.GetTempFileName
        Dim tempPath2 As String = IO.Path.GetTempFileName
        xContenido.Save(tempPath)

        Dim transform As XslCompiledTransform = New XslCompiledTransform()
        Dim reader As XmlTextReader = New XmlTextReader(fileXSLT)
        ' Load the XSL file into the transform.
        transform.Load(reader)
        ' The transform reads from one temp file and writes to another; both are deleted after the
        ' output is read.
        transform.Transform(tempPath, tempPath2)

        transform = Nothing

        Dim oReader As New StreamReader(tempPath2)
        GetCadenaOriginalv3 = oReader.ReadToEnd()
        oReader.Close()
        System.IO.File.Delete(tempPath2)
        System.IO.File.Delete(tempPath)


        fileXSLT = Nothing
        tempPath2 = Nothing
        tempPath = Nothing

        transform = Nothing

        oReader.Dispose()

        Exit Function
L0:
        MsgBox(Err.Description)
        Return GetCadenaOriginalv3
    End Function

    ''' <summary>Returns "" once sealed, otherwise the text of the first failure.</summary>
    Private Function SellarXML(ByVal KeyFile As String, ByVal Pass As String, _
                          ByVal CerFile As String, ByRef XMLstring As XDocument) As String

        ' NoCertificado and Certificado must be on the document before the original string is
        ' built, because the transform reads the document as it stands.
        Dim sError As String = AgregaCertificado(CerFile, XMLstring)  'se obtiene el XMLString y se agrega el No. de Certificado y el Certificado
        If sError <> "" Then Return sError

        Dim rutaAplicacion As String = AppDomain.CurrentDomain.BaseDirectory
        Dim fileXSLT As String = Path.Combine(NetVariables.GlbRUTA_ARCHIVOS_SAT, "cadenaoriginal_3_3.xslt")

        ' A root attribute named "version" with value "3.0" switches to the 3.0 stylesheet;
        ' otherwise the 3.3 one is used.
        If XMLstring.Root.@version = "3.0" Then
            fileXSLT = Path.Combine(NetVariables.GlbRUTA_ARCHIVOS_SAT, "cadenaoriginal_3_0.xslt")
        End If


        Dim Cadena_Original As String = GetCadenaOriginalv3(XMLstring, fileXSLT) 'se obtiene la Cadena Original
        If Cadena_Original Is Nothing Then Return "No se obtuvo la cadena original con " & fileXSLT


        ' Kept in NetVariables so other code can read the string that was signed.
        NetVariables.XmlCadenaOriginal = Cadena_Original


        Dim Charset = "utf-8"
        Dim DigestHash = "SHA-256"
        Dim EncodingMode = "base64"
        Dim PrivateKey As CHILKATCERTIFICATELib.privateKey = New CHILKATCERTIFICATELib.privateKey
        Dim Success As Boolean
        Dim Qstring As String

        ' The first failure below ends the sealing, and its text is returned.
        Success = PrivateKey.LoadPkcs8EncryptedFile(KeyFile, Pass)
        If Not Success Then
            Return "Llave privada: " & PrivateKey.LastErrorText
        End If

        Qstring = PrivateKey.GetXml()

        Dim rsa As New CHILKATRSALib.ChilkatRsa
        Dim UnlockCode As String = "YOUR_CHILKAT_UNLOCK_CODE"
        ' The RSA component must be unlocked before any import or signing call.
        Success = rsa.UnlockComponent(UnlockCode)
        If Not Success Then
            Return "RSA: " & rsa.LastErrorText
        End If

        Success = rsa.ImportPrivateKey(Qstring)
        If Not Success Then
            Return "Llave privada: " & rsa.LastErrorText
        End If

        ' The string is signed as UTF-8 bytes and the signature is returned base64-encoded; the
        ' public-key check below uses the same settings.
        rsa.Charset = Charset
        rsa.EncodingMode = EncodingMode
        rsa.LittleEndian = 0

        Dim Cert As CHILKATCERTIFICATELib.ChilkatCert = New CHILKATCERTIFICATELib.ChilkatCert
        Success = Cert.LoadFromFile(CerFile)
        If Not Success Then
            Return "Certificado: " & Cert.LastErrorText
        End If


        Dim SSttr As String = rsa.SignStringENC(Cadena_Original, DigestHash) 'se sella la Cadena_Original con SHA-256 y la llave privada


        ' Writes the signature into the Sello attribute that RemoveAllemptys kept.
        XMLstring.Root.SetAttributeValue("Sello", SSttr) 'se agrega el sello en el comprobante
        NetVariables.XmlSello = SSttr


        Dim xCop As XElement = XMLstring.Root

        ' Cleans the document again after signing; the result is not used further.
        xCop = RemoveAllemptys(XMLstring.Root, True)

        ' The signature is checked with the certificate's public key. If the private key does not
        ' belong to that certificate, the check fails and the message is returned.
        Dim pubkey As CHILKATCERTIFICATELib.publicKey = Cert.ExportPublicKey()
        Dim rsaPublic As CHILKATRSALib.ChilkatRsa = New CHILKATRSALib.ChilkatRsa
        Success = rsaPublic.ImportPublicKey(pubkey.GetXml())
        If Not Success Then
            Return "Certificado: " & rsaPublic.LastErrorText
        End If

        rsaPublic.Charset = Charset
        rsaPublic.EncodingMode = EncodingMode
        rsaPublic.LittleEndian = 0

        Dim result As Boolean

        result = rsaPublic.VerifyStringENC(Cadena_Original, DigestHash, SSttr)


        If result = False Then
            Return "El sello no corresponde al certificado: " & rsaPublic.LastErrorText
        Else
            KeyFile = Nothing
            CerFile = Nothing
            Pass = Nothing
            PrivateKey = Nothing
            rsaPublic = Nothing
            rsa = Nothing
            pubkey = Nothing
            DigestHash = Nothing
            xCop = Nothing
        End If
        Return ""
    End Function

    ''' <summary>Returns "" once NoCertificado and Certificado are set, otherwise the failure.</summary>
    Private Function AgregaCertificado(ByVal CerFile As String, ByRef XMLstring As XDocument) As String
        Dim cert As CHILKATCERTIFICATELib.ChilkatCert = New CHILKATCERTIFICATELib.ChilkatCert
        Dim Success As Boolean
        Dim b64 As String

        Success = cert.LoadFromFile(CerFile)
        If Not Success Then
            Return "Certificado: " & cert.LastErrorText
        End If


        ' The library returns -1 here for an expired certificate, and the message includes its
        ' ValidTo date.
        If cert.Expired = -1 Then
            Return "El Certificado ya está Caducado: " & cert.ValidTo
        End If

        Dim serial As String = cert.SerialNumber
        Dim s As String = ""
        Dim q As String = ""
        Dim i As Long
        ' Each pair of hex digits in the serial number becomes one character. For example, "3031"
        ' turns into "01".
        For i = 1 To Len(serial) Step 2
            s = Chr(Val("&H" & Mid(serial, i, 2)))
            q = q & s
        Next

        serial = q
        NetVariables.XmlCertificado = q
        XMLstring.Root.SetAttributeValue("NoCertificado", q)
        ' The encoded certificate has its CR LF pairs removed so it is stored as a single unbroken
        ' attribute value.
        b64 = cert.GetEncoded().Replace(vbCrLf, "")
        XMLstring.Root.SetAttributeValue("Certificado", b64)

        Return ""
    End Function

End Class
