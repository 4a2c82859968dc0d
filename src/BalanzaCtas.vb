''' <summary>
''' Una cuenta de la balanza de comprobación (los datos de BCE:Ctas).
''' </summary>
Public Class BalanzaCtas
    Public NumCta As String
    Public SaldoIni As Decimal
    Public Debe As Decimal
    Public Haber As Decimal
    Public SaldoFin As Decimal
End Class
