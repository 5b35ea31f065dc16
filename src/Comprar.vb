''' <summary>
''' Placeholder, not a working screen: the purchase screen belongs to the larger program and is not
''' part of this one. Only Producir.btnComprar_Click names it, and no control calls that handler.
''' </summary>
Public Class Comprar
    Inherits System.Windows.Forms.Form
End Class
