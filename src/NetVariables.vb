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
End Module
