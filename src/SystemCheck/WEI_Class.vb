' Holds one set of Windows Experience Index scores under an id, converting the Double arguments to
' Decimal fields.
Namespace SystemCheck
Public Class WEI_Class


    Public id As Integer
    Public cpuscore As Decimal
    Public gpuscore As Decimal
    Public gpu3Dscore As Decimal


    Sub New(ByVal nid As Integer, ByVal ncpuscore As Double, ByVal ngpuscore As Double, ByVal ngpu3Dscore As Double)
        id = nid
        cpuscore = ncpuscore
        gpuscore = ngpuscore
        gpu3Dscore = ngpu3Dscore
    End Sub


End Class
End Namespace
