' Ejemplo de CFDI_x33: arma una factura de ingreso (dos conceptos, IVA trasladado y una retención de
' ISR) y un recibo de pago, los sella con la llave y el certificado dados, los valida contra el
' esquema y escribe su XML en pantalla y en CARPETA (ingreso.xml, pago.xml).
' Uso: CfdiEjemplo.exe LLAVE.key CONTRASEÑA CERTIFICADO.cer [CARPETA]
Module Programa

    Function Main(ByVal args As String()) As Integer
        If args.Length < 3 Then
            Console.WriteLine("Uso: CfdiEjemplo.exe LLAVE.key CONTRASEÑA CERTIFICADO.cer [CARPETA]")
            Return 2
        End If
        Dim carpeta As String = If(args.Length > 3, args(3), ".")
        ' La hoja de la cadena original y el esquema van en la carpeta SAT junto al programa.
        NetVariables.GlbRUTA_ARCHIVOS_SAT = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SAT")

        Dim ingreso As New CFDI_x33
        ingreso.Comprobante(CFDI_x33.VersionCFD.CFDv3_3, "101", Now, "03", 1500, 1690, "I", "PUE", "06600", "A")
        ingreso.AgregaEmisor("EKU9003173C9", "EMPRESA DEMO SA DE CV", "601")
        ingreso.AgregaReceptor("XAXX010101000", "PUBLICO EN GENERAL", "G03")
        ' Cantidad, unidad, descripción, clave de unidad, clave de producto, valor unitario, importe,
        ' no. de identificación; traslado (importe, tasa, factor, impuesto, base); retención (igual);
        ' información aduanera; cuenta predial; descuento.
        ingreso.AgregaConcepto(2, "Pieza", "Silla de oficina", "H87", "56101703", 500, 1000, "SIL-01",
                               True, 160, "0.160000", "Tasa", "002", 1000,
                               False, 0, "", "", "", 0, False, Nothing, False, "", "0")
        ingreso.AgregaConcepto(1, "Servicio", "Instalación", "E48", "72101507", 500, 500, "",
                               True, 80, "0.160000", "Tasa", "002", 500,
                               True, 50, "0.100000", "Tasa", "001", 500, False, Nothing, False, "", "0")
        ingreso.AgregaImpTraslado("002", 240, "0.160000", "Tasa")
        ingreso.AgregaImpRetencion("001", 50)
        If Not Genera(ingreso, args, Path.Combine(carpeta, "ingreso.xml")) Then Return 1

        Dim pago As New CFDI_x33
        pago.Comprobante(CFDI_x33.VersionCFD.CFDv3_3, "7", Now, "", 0, 0, "P", "", "06600", "P", c_Moneda:="XXX")
        pago.AgregaEmisor("EKU9003173C9", "EMPRESA DEMO SA DE CV", "601")
        pago.AgregaReceptor("XAXX010101000", "PUBLICO EN GENERAL", "P01")
        pago.AgregaConcepto(1, "", "Pago", "ACT", "84111506", 0, 0, "", False, 0, "", "", "", 0,
                            False, 0, "", "", "", 0, False, Nothing, False, "", "0", "P")
        ' Serie, folio, saldo insoluto, pagado, saldo anterior, parcialidad, método, moneda, UUID.
        pago.AgregaPagoDoctoRelacionado("A", "100", 690, 1000, 1690, "1", "PPD", "MXN",
                                        "0C5F8A4E-2B1D-4E6A-9C3B-7D8E9F0A1B2C")
        pago.AgregaComplementoPago("", "", "", "", "MXN", "", "03", 1000, Now.ToString())
        If Not Genera(pago, args, Path.Combine(carpeta, "pago.xml")) Then Return 1
        Return 0
    End Function

    ''' <summary>Sella, valida y muestra un comprobante; False (con el motivo en pantalla) si falla.</summary>
    Private Function Genera(ByVal cfdi As CFDI_x33, ByVal args As String(), ByVal archivo As String) As Boolean
        Dim errores As String = ""
        If Not cfdi.CreaFacturaXML(args(0), args(1), args(2), errores, archivo) Then
            Console.WriteLine("No se selló " & archivo & ": " & errores)
            Return False
        End If
        If Not cfdi.ValidaXML(XDocument.Load(archivo), CFDI_x33.VersionCFD.CFDv3_3, errores) Then
            Console.WriteLine("No es válido " & archivo & ": " & errores)
            Return False
        End If
        Console.WriteLine(File.ReadAllText(archivo))
        Console.WriteLine("Cadena original: " & NetVariables.XmlCadenaOriginal)
        Console.WriteLine()
        Return True
    End Function

End Module
