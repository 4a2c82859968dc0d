' Form class whose load handler prepares the grid and query combo boxes and fills the company
' list, and whose resize handler stretches the tab control and grid to the form's height.
Partial Public Class frmAbcDevoluciones
    Inherits System.Windows.Forms.Form

    Private WithEvents cmdConsultar As System.Windows.Forms.Button
    Private WithEvents cmdModificar As System.Windows.Forms.Button
    Private WithEvents cmdNuevo As System.Windows.Forms.Button
    Private WithEvents cmdReporteSilvia As System.Windows.Forms.Button
    Private WithEvents btnRollback As System.Windows.Forms.Button
    Private WithEvents CmdDesactualizar As System.Windows.Forms.Button
    Private WithEvents BtnExporta_a_Excel As System.Windows.Forms.Button

#Region "Formularios"
    Private Sub frmAbcDevoluciones_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        VOficina.btnMostrar(cmdRefrescar)

        FormateaGrid()

        ' Selecting index 0 needs each combo to already hold at least one item.
        CboTipoConsulta.SelectedIndex = 0
        CboEstatusConsulta.SelectedIndex = 0
        Conexiones.pubRellenarCboEmpresas(Me.cmbEmpresa, False)

    End Sub

    Private Sub frmAbcDevoluciones_SizeChanged(sender As Object, e As EventArgs) Handles MyBase.SizeChanged
        On Error Resume Next

        ' Example: form 600, FrameOpciones 100 gives SStab 460; with FrameConsultas 120, Grid
        ' becomes 300, so Grid must be sized after SStab.
        Me.SStab.Height = Me.Height - Me.FrameOpciones.Height - 40
        Me.Grid.Height = Me.SStab.Height - Me.FrameConsultas.Height - 40

    End Sub
#End Region

End Class
