Imports System.Globalization
Imports System.Xml
Imports System.Xml.Serialization

' Clases del CFDI 3.3 (Anexo 20 del SAT) que CFDI_x33 llena y serializa: solo los miembros que usa.
' Elementos en el espacio http://www.sat.gob.mx/cfd/3 (prefijo cfdi), atributos sin prefijo;
' catálogos como String, importes como Decimal; un miembro XxxSpecified = False omite Xxx.

''' <summary>cfdi:Comprobante, la raíz.</summary>
<XmlRoot("Comprobante", Namespace:=Comprobante.NsCfdi)>
<XmlType(Namespace:=Comprobante.NsCfdi)>
Public Class Comprobante
    ''' <summary>
    ''' Every XmlType and XmlRoot in this file points at this constant, so all elements serialize in
    ''' the same cfdi namespace while the attributes stay unqualified.
    ''' </summary>
    Public Const NsCfdi As String = "http://www.sat.gob.mx/cfd/3"

    ''' <summary>
    ''' Only this attribute is qualified, with the xsi namespace. As a null string, XmlSerializer
    ''' leaves it out.
    ''' </summary>
    <XmlAttribute("schemaLocation", Namespace:="http://www.w3.org/2001/XMLSchema-instance")>
    Public schemaLocation As String

    ''' <summary>
    ''' Once one element member of a class has Order, XmlSerializer requires Order on all of them.
    ''' These numbers fix the child sequence as CfdiRelacionados, Emisor, Receptor, Conceptos,
    ''' Impuestos, Complemento. A member left as Nothing is simply not written.
    ''' </summary>
    <XmlElement(Order:=1)> Public CfdiRelacionados As ComprobanteCfdiRelacionadosv3
    <XmlElement(Order:=2)> Public Emisor As ComprobanteEmisorv3
    <XmlElement(Order:=3)> Public Receptor As ComprobanteReceptorv3
    ''' <summary>
    ''' Serializes as a Conceptos wrapper holding one Concepto per item. If the array is Nothing,
    ''' the wrapper itself is omitted, because XmlArray is not nullable.
    ''' </summary>
    <XmlArray(Order:=4), XmlArrayItem("Concepto", IsNullable:=False)> Public Conceptos As ComprobanteConceptov3()
    <XmlElement(Order:=5)> Public Impuestos As ComprobanteImpuestosv3
    <XmlElement(Order:=6)> Public Complemento As ComprobanteComplementov3

    <XmlAttribute()> Public Version As String
    <XmlAttribute()> Public Serie As String
    <XmlAttribute()> Public Folio As String
    ''' <summary>Fecha de expedición; se escribe como yyyy-MM-ddTHH:mm:ss (FechaXml).</summary>
    <XmlIgnore()> Public Fecha As Date
    ''' <summary>
    ''' Fecha is ignored, so the serializer reads and writes this string instead. The getter drops
    ''' fractions of a second and any time zone. The setter parses with the invariant culture, so
    ''' reading back does not depend on the machine's locale.
    ''' </summary>
    <XmlAttribute("Fecha")> Public Property FechaXml As String
        Get
            Return Fecha.ToString("yyyy-MM-dd'T'HH:mm:ss", CultureInfo.InvariantCulture)
        End Get
        Set(value As String)
            Fecha = Date.Parse(value, CultureInfo.InvariantCulture)
        End Set
    End Property
    <XmlAttribute()> Public Sello As String
    <XmlAttribute()> Public FormaPago As String
    ''' <summary>
    ''' This follows the XmlSerializer convention: while this flag is False, FormaPago is left out
    ''' even if it holds a value.
    ''' </summary>
    <XmlIgnore()> Public FormaPagoSpecified As Boolean
    <XmlAttribute()> Public NoCertificado As String
    <XmlAttribute()> Public Certificado As String
    <XmlAttribute()> Public CondicionesDePago As String
    ''' <summary>
    ''' Decimal attributes are written in a culture-independent form with a dot separator. No
    ''' rounding happens here, so the caller must supply amounts with the intended precision.
    ''' </summary>
    <XmlAttribute()> Public SubTotal As Decimal
    <XmlAttribute()> Public Descuento As Decimal
    ''' <summary>
    ''' Descuento is written only when this flag is True; a zero discount is otherwise omitted.
    ''' </summary>
    <XmlIgnore()> Public DescuentoSpecified As Boolean
    <XmlAttribute()> Public Moneda As String
    <XmlAttribute()> Public TipoCambio As Decimal
    ''' <summary>
    ''' TipoCambio is written only when this flag is True.
    ''' </summary>
    <XmlIgnore()> Public TipoCambioSpecified As Boolean
    ''' <summary>
    ''' Total has no Specified flag, so it is always written, even when it is 0.
    ''' </summary>
    <XmlAttribute()> Public Total As Decimal
    <XmlAttribute()> Public TipoDeComprobante As String
    <XmlAttribute()> Public MetodoPago As String
    ''' <summary>
    ''' MetodoPago is written only when this flag is True.
    ''' </summary>
    <XmlIgnore()> Public MetodoPagoSpecified As Boolean
    <XmlAttribute()> Public LugarExpedicion As String
End Class

''' <summary>cfdi:CfdiRelacionados.</summary>
<XmlType(Namespace:=Comprobante.NsCfdi)>
Public Class ComprobanteCfdiRelacionadosv3
    ''' <summary>
    ''' XmlElement on an array produces repeated CfdiRelacionado children directly under
    ''' CfdiRelacionados, with no extra wrapper.
    ''' </summary>
    <XmlElement("CfdiRelacionado")> Public CfdiRelacionado As ComprobanteCfdiRelacionadosCfdiRelacionadov3()
    <XmlAttribute()> Public TipoRelacion As String
End Class

''' <summary>cfdi:CfdiRelacionado.</summary>
<XmlType(Namespace:=Comprobante.NsCfdi)>
Public Class ComprobanteCfdiRelacionadosCfdiRelacionadov3
    <XmlAttribute()> Public UUID As String
End Class

''' <summary>cfdi:Emisor.</summary>
<XmlType(Namespace:=Comprobante.NsCfdi)>
Public Class ComprobanteEmisorv3
    <XmlAttribute()> Public Rfc As String
    <XmlAttribute()> Public Nombre As String
    <XmlAttribute()> Public RegimenFiscal As String
End Class

''' <summary>cfdi:Receptor.</summary>
<XmlType(Namespace:=Comprobante.NsCfdi)>
Public Class ComprobanteReceptorv3
    <XmlAttribute()> Public Rfc As String
    <XmlAttribute()> Public Nombre As String
    <XmlAttribute()> Public UsoCFDI As String
End Class

''' <summary>cfdi:Concepto.</summary>
<XmlType(Namespace:=Comprobante.NsCfdi)>
Public Class ComprobanteConceptov3
    <XmlElement(Order:=1)> Public Impuestos As ComprobanteConceptoImpuestosv3
    ''' <summary>
    ''' This array is also written as repeated InformacionAduanera elements with no wrapper. It sits
    ''' between Impuestos and CuentaPredial.
    ''' </summary>
    <XmlElement("InformacionAduanera", Order:=2)> Public InformacionAduanera As ComprobanteConceptoInformacionAduanerav3()
    <XmlElement(Order:=3)> Public CuentaPredial As ComprobanteConceptoCuentaPredialv3

    <XmlAttribute()> Public ClaveProdServ As String
    <XmlAttribute()> Public NoIdentificacion As String
    <XmlAttribute()> Public Cantidad As Decimal
    <XmlAttribute()> Public ClaveUnidad As String
    <XmlAttribute()> Public Unidad As String
    <XmlAttribute()> Public Descripcion As String
    <XmlAttribute()> Public ValorUnitario As Decimal
    <XmlAttribute()> Public Importe As Decimal
    <XmlAttribute()> Public Descuento As Decimal
    ''' <summary>
    ''' The concept's Descuento is omitted unless this flag is True.
    ''' </summary>
    <XmlIgnore()> Public DescuentoSpecified As Boolean
End Class

''' <summary>cfdi:Impuestos de un concepto: primero Traslados, luego Retenciones.</summary>
<XmlType(Namespace:=Comprobante.NsCfdi)>
Public Class ComprobanteConceptoImpuestosv3
    ''' <summary>
    ''' A Nothing array drops its Traslados or Retenciones wrapper, so a concept can carry only one
    ''' kind of tax.
    ''' </summary>
    <XmlArray(Order:=1), XmlArrayItem("Traslado", IsNullable:=False)> Public Traslados As ComprobanteConceptoImpuestosTrasladov3()
    <XmlArray(Order:=2), XmlArrayItem("Retencion", IsNullable:=False)> Public Retenciones As ComprobanteConceptoImpuestosRetencionv3()
End Class

''' <summary>cfdi:Traslado de un concepto.</summary>
<XmlType(Namespace:=Comprobante.NsCfdi)>
Public Class ComprobanteConceptoImpuestosTrasladov3
    <XmlAttribute()> Public Base As Decimal
    <XmlAttribute()> Public Impuesto As String
    <XmlAttribute()> Public TipoFactor As String
    <XmlAttribute()> Public TasaOCuota As Decimal
    ''' <summary>
    ''' With TasaOCuotaSpecified and ImporteSpecified both False, a transfer carries only Base,
    ''' Impuesto and TipoFactor.
    ''' </summary>
    <XmlIgnore()> Public TasaOCuotaSpecified As Boolean
    <XmlAttribute()> Public Importe As Decimal
    <XmlIgnore()> Public ImporteSpecified As Boolean
End Class

''' <summary>cfdi:Retencion de un concepto.</summary>
<XmlType(Namespace:=Comprobante.NsCfdi)>
Public Class ComprobanteConceptoImpuestosRetencionv3
    <XmlAttribute()> Public Base As Decimal
    <XmlAttribute()> Public Impuesto As String
    <XmlAttribute()> Public TipoFactor As String
    <XmlAttribute()> Public TasaOCuota As Decimal
    ''' <summary>
    ''' Concept withholdings have no Specified flags, so all five attributes are always written.
    ''' </summary>
    <XmlAttribute()> Public Importe As Decimal
End Class

''' <summary>cfdi:InformacionAduanera.</summary>
<XmlType(Namespace:=Comprobante.NsCfdi)>
Public Class ComprobanteConceptoInformacionAduanerav3
    <XmlAttribute()> Public NumeroPedimento As String
End Class

''' <summary>cfdi:CuentaPredial.</summary>
<XmlType(Namespace:=Comprobante.NsCfdi)>
Public Class ComprobanteConceptoCuentaPredialv3
    <XmlAttribute()> Public Numero As String
End Class

''' <summary>cfdi:Impuestos del comprobante: primero Retenciones, luego Traslados.</summary>
<XmlType(Namespace:=Comprobante.NsCfdi)>
Public Class ComprobanteImpuestosv3
    ''' <summary>
    ''' At the comprobante level, Retenciones must come before Traslados. Each wrapper is dropped
    ''' when its array is Nothing.
    ''' </summary>
    <XmlArray(Order:=1), XmlArrayItem("Retencion", IsNullable:=False)> Public Retenciones As ComprobanteImpuestosRetencionv3()
    <XmlArray(Order:=2), XmlArrayItem("Traslado", IsNullable:=False)> Public Traslados As ComprobanteImpuestosTrasladov3()
    <XmlAttribute()> Public TotalImpuestosRetenidos As Decimal
    ''' <summary>
    ''' Each total is written only when its flag is True, so a receipt with no withholdings can omit
    ''' TotalImpuestosRetenidos.
    ''' </summary>
    <XmlIgnore()> Public TotalImpuestosRetenidosSpecified As Boolean
    <XmlAttribute()> Public TotalImpuestosTrasladados As Decimal
    <XmlIgnore()> Public TotalImpuestosTrasladadosSpecified As Boolean
End Class

''' <summary>cfdi:Retencion del comprobante.</summary>
<XmlType(Namespace:=Comprobante.NsCfdi)>
Public Class ComprobanteImpuestosRetencionv3
    <XmlAttribute()> Public Impuesto As String
    <XmlAttribute()> Public Importe As Decimal
End Class

''' <summary>cfdi:Traslado del comprobante.</summary>
<XmlType(Namespace:=Comprobante.NsCfdi)>
Public Class ComprobanteImpuestosTrasladov3
    <XmlAttribute()> Public Impuesto As String
    <XmlAttribute()> Public TipoFactor As String
    <XmlAttribute()> Public TasaOCuota As Decimal
    <XmlAttribute()> Public Importe As Decimal
End Class

''' <summary>cfdi:Complemento: sus hijos (p. ej. pago10:Pagos) se escriben tal cual.</summary>
<XmlType(Namespace:=Comprobante.NsCfdi)>
Public Class ComprobanteComplementov3
    ''' <summary>
    ''' XmlAnyElement copies these DOM elements as-is into Complemento, keeping their own namespace
    ''' and prefix. On reading, it accepts any child element.
    ''' </summary>
    <XmlAnyElement()> Public Any As XmlElement()
End Class
