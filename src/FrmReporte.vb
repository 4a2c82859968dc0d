''' <summary>
''' Ventana de los reportes: el visor muestra el ReportDocument que le asigna quien la abre.
''' </summary>
Public Class FrmReporte
End Class
