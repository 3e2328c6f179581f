Partial Class Main1
    Inherits System.Windows.Forms.Form

End Class
