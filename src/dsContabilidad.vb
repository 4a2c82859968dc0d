''' <summary>
''' DataSet tipificado de los reportes. Las columnas de cada tabla salen del esquema
''' dsContabilidad.xsd, incrustado en el programa.
''' </summary>
Public Class dsContabilidad
    Inherits DataSet

    ''' <summary>
    ''' Loaded from the embedded schema on first use and then kept, so every table class reads the
    ''' resource only once.
    ''' </summary>
    Private Shared Esquema As DataSet

    ''' <summary>
    ''' Copies each column's name and type from the schema table whose name equals Tabla.TableName,
    ''' so the caller must set that name first; a name missing from the schema makes the lookup
    ''' return Nothing and the loop fail.
    ''' </summary>
    Private Shared Sub DefineColumnas(Tabla As DataTable)
        If Esquema Is Nothing Then
            Esquema = New DataSet
            Esquema.ReadXmlSchema(GetType(dsContabilidad).Assembly.GetManifestResourceStream("elraVia.dsContabilidad.xsd"))
        End If
        For Each Columna As DataColumn In Esquema.Tables(Tabla.TableName).Columns
            Tabla.Columns.Add(Columna.ColumnName, Columna.DataType)
        Next
    End Sub

    Public Class rptReporteIVADataTable
        Inherits DataTable

        Public Sub New()
            ' This name picks which schema table supplies the columns, so it must match a table in
            ' dsContabilidad.xsd.
            MyBase.New("rptReporteIVA")
            DefineColumnas(Me)
        End Sub
    End Class

    Public Class rptAuxiliarCuentaDataTable
        Inherits DataTable

        Public Sub New()
            MyBase.New("rptAuxiliarCuenta")
            DefineColumnas(Me)
        End Sub
    End Class

    Public Class rptAuxiliarMayorDataTable
        Inherits DataTable

        Public Sub New()
            MyBase.New("rptAuxiliarMayor")
            DefineColumnas(Me)
        End Sub
    End Class

    Public Class rptBalanzaComprobacionDataTable
        Inherits DataTable

        Public Sub New()
            MyBase.New("rptBalanzaComprobacion")
            DefineColumnas(Me)
        End Sub
    End Class

    Public Class rptPolizasDataTable
        Inherits DataTable

        Public Sub New()
            MyBase.New("rptPolizas")
            DefineColumnas(Me)
        End Sub
    End Class
End Class
