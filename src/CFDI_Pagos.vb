Imports System.Globalization
Imports System.Xml.Serialization

' Complemento para recepción de pagos 1.0 del SAT (pago10:Pagos), que CFDI_x33 serializa aparte y
' pone en cfdi:Complemento: solo los miembros que usa.

''' <summary>pago10:Pagos; Version es siempre "1.0".</summary>
<XmlRoot("Pagos", Namespace:=Pagos.NsPagos)>
<XmlType(Namespace:=Pagos.NsPagos)>
Public Class Pagos
    ''' <summary>
    ''' Every type in this file uses this namespace, so pago elements never fall into the cfdi
    ''' namespace.
    ''' </summary>
    Public Const NsPagos As String = "http://www.sat.gob.mx/Pagos"

    ''' <summary>
    ''' Produces repeated Pago children directly under Pagos, with no wrapper.
    ''' </summary>
    <XmlElement("Pago")> Public Pago As PagosPagov3()
    ''' <summary>
    ''' Set when the object is constructed. Deserialization overwrites it only if the input has a
    ''' Version attribute.
    ''' </summary>
    <XmlAttribute()> Public Version As String = "1.0"
End Class

''' <summary>pago10:Pago.</summary>
<XmlType(Namespace:=Pagos.NsPagos)>
Public Class PagosPagov3
    <XmlElement("DoctoRelacionado")> Public DoctoRelacionado As PagosPagoDoctoRelacionadov3()

    ''' <summary>Fecha del pago; se escribe como yyyy-MM-ddTHH:mm:ss (FechaPagoXml).</summary>
    <XmlIgnore()> Public FechaPago As Date
    ''' <summary>
    ''' Same pattern as Comprobante.FechaXml: the date is written without fractions or time zone and
    ''' parsed with the invariant culture.
    ''' </summary>
    <XmlAttribute("FechaPago")> Public Property FechaPagoXml As String
        Get
            Return FechaPago.ToString("yyyy-MM-dd'T'HH:mm:ss", CultureInfo.InvariantCulture)
        End Get
        Set(value As String)
            FechaPago = Date.Parse(value, CultureInfo.InvariantCulture)
        End Set
    End Property
    <XmlAttribute()> Public FormaDePagoP As String
    <XmlAttribute()> Public MonedaP As String
    <XmlAttribute()> Public TipoCambioP As Decimal
    ''' <summary>
    ''' TipoCambioP is written only when this flag is True. Monto has no flag and is always written.
    ''' </summary>
    <XmlIgnore()> Public TipoCambioPSpecified As Boolean
    <XmlAttribute()> Public Monto As Decimal
    ''' <summary>
    ''' A string attribute left as Nothing is omitted, so the ordering-account and beneficiary data
    ''' are optional.
    ''' </summary>
    <XmlAttribute()> Public RfcEmisorCtaOrd As String
    <XmlAttribute()> Public CtaOrdenante As String
    <XmlAttribute()> Public RfcEmisorCtaBen As String
    <XmlAttribute()> Public CtaBeneficiario As String
End Class

''' <summary>pago10:DoctoRelacionado.</summary>
<XmlType(Namespace:=Pagos.NsPagos)>
Public Class PagosPagoDoctoRelacionadov3
    <XmlAttribute()> Public IdDocumento As String
    <XmlAttribute()> Public Serie As String
    <XmlAttribute()> Public Folio As String
    <XmlAttribute()> Public MonedaDR As String
    <XmlAttribute()> Public MetodoDePagoDR As String
    <XmlAttribute()> Public NumParcialidad As String
    <XmlAttribute()> Public ImpSaldoAnt As Decimal
    ''' <summary>
    ''' Each of the three balance amounts is written only when its Specified flag is True. This lets
    ''' a related document omit them when they are not set.
    ''' </summary>
    <XmlIgnore()> Public ImpSaldoAntSpecified As Boolean
    <XmlAttribute()> Public ImpPagado As Decimal
    <XmlIgnore()> Public ImpPagadoSpecified As Boolean
    <XmlAttribute()> Public ImpSaldoInsoluto As Decimal
    <XmlIgnore()> Public ImpSaldoInsolutoSpecified As Boolean
End Class
