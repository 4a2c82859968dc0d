''' <summary>
''' Caja de espera que no detiene la forma: IniciarModal la muestra (encima de todo) mientras sigue
''' el proceso, CancelarModal la cierra; se puede volver a iniciar.
''' </summary>
Public Class miBackWorker
    Private Caja As Form

    ''' <summary>
    ''' Muestra la caja de espera (Tipo, la clase de aviso que pasa la forma, no cambia la caja).
    ''' </summary>
    Public Sub IniciarModal(Tipo As Integer)
        CancelarModal()
        Caja = New Form With {.Text = "Procesando", .Size = New Size(320, 100), .StartPosition = FormStartPosition.CenterScreen,
                              .FormBorderStyle = FormBorderStyle.FixedToolWindow, .ControlBox = False, .TopMost = True, .ShowInTaskbar = False}
        Caja.Controls.Add(New Label With {.Text = "Procesando, espere por favor...", .Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter})
        Caja.Show()
        Caja.Refresh()
    End Sub

    ''' <summary>
    ''' Cierra la caja de espera, si está abierta.
    ''' </summary>
    Public Sub CancelarModal()
        If Caja IsNot Nothing Then
            Caja.Close()
            Caja.Dispose()
            Caja = Nothing
        End If
    End Sub
End Class
