' Holds a height and a width as Decimal public fields.
Namespace Belsara.DocumentObjects
    Public Class SizeD
        Public Height As Decimal
        Public Width As Decimal
    End Class
End Namespace
