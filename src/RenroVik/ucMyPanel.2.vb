Namespace RenroVik
Partial Public Class ucMyPanel
    Inherits System.Windows.Forms.UserControl

End Class
End Namespace
