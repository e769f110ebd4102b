' Declares the ctlBrush class in the GarvoZo namespace, defining no members itself.
Namespace GarvoZo
Public Class ctlBrush

End Class
End Namespace
