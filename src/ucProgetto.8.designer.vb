Partial Class ucProgetto
    Inherits System.Windows.Forms.UserControl

End Class
