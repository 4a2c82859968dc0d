Imports System.Globalization

''' <summary>
''' Biblioteca de la Balanza de Comprobación 1.3 del SAT (Contabilidad Electrónica): se le agregan
''' las cuentas, luego el encabezado, y escribe el XML (sin sello).
''' </summary>
Namespace Global.CD_Archivo13

    ''' <summary>
    ''' Mes de la balanza; en el XML va como "01".."12".
    ''' </summary>
    Public Enum CatalogoMes
        Enero = 1
        Febrero = 2
        Marzo = 3
        Abril = 4
        Mayo = 5
        Junio = 6
        Julio = 7
        Agosto = 8
        Septiembre = 9
        Octubre = 10
        Noviembre = 11
        Diciembre = 12
    End Enum

    ''' <summary>
    ''' Una Balanza de Comprobación: sus cuentas (BCE:Ctas) y su encabezado (BCE:Balanza).
    ''' </summary>
    Public Class CDx
        Private ReadOnly BCE As XNamespace = "http://www.sat.gob.mx/esquemas/ContabilidadE/1_3/BalanzaComprobacion"
        Private ReadOnly Xsi As XNamespace = "http://www.w3.org/2001/XMLSchema-instance"
        Private ReadOnly Ctas As New List(Of XElement)
        Private Encabezado As XElement

        ''' <summary>
        ''' Agrega una cuenta (número, saldo inicial, debe, haber y saldo final) a la balanza.
        ''' </summary>
        Public Sub AgregaCuentasBalanza(NumCta As String, SaldoIni As Decimal, Debe As Decimal, Haber As Decimal, SaldoFin As Decimal)
            Ctas.Add(New XElement(BCE + "Ctas",
                                  New XAttribute("NumCta", NumCta),
                                  New XAttribute("SaldoIni", Importe(SaldoIni)),
                                  New XAttribute("Debe", Importe(Debe)),
                                  New XAttribute("Haber", Importe(Haber)),
                                  New XAttribute("SaldoFin", Importe(SaldoFin))))
        End Sub

        ''' <summary>
        ''' Encabezado de la balanza. TipoEnvio "N"/"C" (también "BN"/"BC", como en el nombre del
        ''' archivo); los atributos vacíos no se escriben.
        ''' </summary>
        Public Sub Balanza(Version As String, RFC As String, Mes As CatalogoMes, Anio As String, TipoEnvio As String,
                           FechaModBal As String, Sello As String, NoCertificado As String, Certificado As String)
            If TipoEnvio.StartsWith("B") Then TipoEnvio = TipoEnvio.Substring(1)
            Encabezado = New XElement(BCE + "Balanza",
                                      New XAttribute(XNamespace.Xmlns + "BCE", BCE),
                                      New XAttribute(XNamespace.Xmlns + "xsi", Xsi),
                                      New XAttribute(Xsi + "schemaLocation", BCE.NamespaceName & " " & BCE.NamespaceName & "/BalanzaComprobacion_1_3.xsd"),
                                      New XAttribute("Version", Version),
                                      New XAttribute("RFC", RFC),
                                      New XAttribute("Mes", CInt(Mes).ToString("00")),
                                      New XAttribute("Anio", Anio),
                                      New XAttribute("TipoEnvio", TipoEnvio))
            If FechaModBal <> "" Then Encabezado.Add(New XAttribute("FechaModBal", FechaModBal))
            If Sello <> "" Then Encabezado.Add(New XAttribute("Sello", Sello))
            If NoCertificado <> "" Then Encabezado.Add(New XAttribute("noCertificado", NoCertificado))
            If Certificado <> "" Then Encabezado.Add(New XAttribute("Certificado", Certificado))
        End Sub

        ''' <summary>
        ''' Escribe el XML (UTF-8) en la ruta dada. Los tres últimos argumentos son para sellar y van
        ''' vacíos: la balanza se escribe sin sello. Si falla, devuelve False con el motivo en MensajeErrores.
        ''' </summary>
        Public Function CreaArchivoXMLBalanza(FullPathAndFileName As String, ByRef MensajeErrores As String,
                                              ArchivoCer As String, ArchivoKey As String, ClaveKey As String) As Boolean
            Try
                If Encabezado Is Nothing Then Throw New InvalidOperationException("Falta el encabezado de la balanza.")
                Dim Xml As New XElement(Encabezado)
                Xml.Add(Ctas)
                Dim Doc As New XDocument(New XDeclaration("1.0", "UTF-8", Nothing), Xml)
                Using Escritor As New IO.StreamWriter(FullPathAndFileName, False, New Text.UTF8Encoding(False))
                    Doc.Save(Escritor)
                End Using
                Return True
            Catch ex As Exception
                MensajeErrores = ex.Message
                Return False
            End Try
        End Function

        Private Function Importe(Valor As Decimal) As String
            Return Valor.ToString("0.00", CultureInfo.InvariantCulture)
        End Function
    End Class
End Namespace
