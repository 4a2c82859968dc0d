''' <summary>
''' Variables globales del sistema: la empresa elegida en MdiPrincipal, el usuario y su perfil,
''' y las carpetas que toma de la configuración (My.Settings) al arrancar.
''' </summary>
Public Module NetVariables
    Public Glb_Id_Empresa As String = ""
    Public Glb_Rfc_Empresa As String = ""
    Public GLb_NombreEmpresa As String = ""
    Public Glb_Usuario As String = My.Settings.Usuario
    Public Glb_TipoPerfil As String = My.Settings.Perfil
    Public GlbRutaAccesoReportes As String = My.Settings.RutaReportes
    Public GlbRUTA_ARCHIVOS_SAT As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, My.Settings.RutaArchivosSAT)
    Public GlbRUTA_BALANZA_SAT As String = My.Settings.RutaBalanzaSAT

    'Tipo de las sucursales que llevan contabilidad (Sucursales.Tipo).
    Public Glb_TipoSucursales_Contabilidad As String = "CONTABILIDAD"
    'True mientras el puntero está sobre Cancelar o Salir: las validaciones de LostFocus no corren.
    Public BtnCancelar As Boolean
    'Archivo .rpt del último reporte abierto.
    Public NombreReporteCrystal As String = ""
    'Cuenta elegida en FrmSelCuentaContable ("" si se canceló).
    Public NumCuentaContable As String = ""
    'Cadena original, número de certificado y sello del último CFDI sellado por CFDI_x33.
    Public XmlCadenaOriginal As String = ""
    Public XmlCertificado As String = ""
    Public XmlSello As String = ""
    'Modo de la captura de frmAbcDevoluciones (Enumerados.ENTIPOACCION).
    Public AccionDevoluciones As Integer
    'Estatus y número del movimiento de devolución elegido en el grid de frmAbcDevoluciones.
    Public EstatusMov As String = ""
    Public NumMovimiento As String = ""
    'Proveedor elegido en frmSelProveedor ("" si se canceló).
    Public Glb_Proveedor As String = ""
    'Acción en curso de frmAbcAfeContableAlmacen: 1 alta, 2 modificar, 3 consultar, 4 eliminar.
    Public AccionAfeContables As Integer
    'Datos de la última cuenta leída por VOficina.DatosCuentaCtb: nombre, afectable ("SI"/"NO") y baja ("SI"/"NO").
    Public NomCuenta As String = ""
    Public Afe As String = ""
    Public Baja As String = ""
    'Renglón del grid en proceso (códigos del SAT, importación del catálogo del SAT).
    Public Fila As Integer
    'Código agrupador elegido en FrmSelCuentaContableSAT ("" si se canceló).
    Public NumCuentaContableSAT As String = ""
    'True mientras todas las cuentas se actualizaron bien al guardar los códigos del SAT.
    Public ActualizaCodigoSATTodos As Boolean
    'True mientras todas las cuentas del catálogo del SAT se insertaron bien.
    Public InsertaCatalogoSATTodos As Boolean
    'True cuando frmCtbCopiarPoliza regresó a captura la póliza; quien la abrió refresca y lo apaga.
    Public DesactualizoPoliza As Boolean
End Module
