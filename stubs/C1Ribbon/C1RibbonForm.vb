' Stand-in for C1.Win.C1Ribbon (ComponentOne): the program only inherits C1RibbonForm as a plain Form.
Namespace C1.Win.C1Ribbon
    Public Class C1RibbonForm
        Inherits Form
    End Class
End Namespace
