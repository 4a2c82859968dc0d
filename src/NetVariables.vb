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
    Public GlbRUTA_ARCHIVOS_SAT As String = My.Settings.RutaArchivosSAT
    Public GlbRUTA_BALANZA_SAT As String = My.Settings.RutaBalanzaSAT

    'Tipo de las sucursales que llevan contabilidad (Sucursales.Tipo).
    Public Glb_TipoSucursales_Contabilidad As String = "CONTABILIDAD"
    'True mientras el puntero está sobre Cancelar o Salir: las validaciones de LostFocus no corren.
    Public BtnCancelar As Boolean
    'Archivo .rpt del último reporte abierto.
    Public NombreReporteCrystal As String = ""
    'Cuenta elegida en FrmSelCuentaContable ("" si se canceló).
    Public NumCuentaContable As String = ""
    'True cuando frmCtbCopiarPoliza regresó a captura la póliza; quien la abrió refresca y lo apaga.
    Public DesactualizoPoliza As Boolean
End Module
