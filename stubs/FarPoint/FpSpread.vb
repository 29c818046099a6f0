' Stand-in for FarPoint.Win.Spread's FpSpread: the program only declares and constructs one, so a bare control is enough.
Namespace FarPoint.Win.Spread
    Public Class FpSpread
        Inherits Control
    End Class
End Namespace
