Partial Class editTroubleForm
    Inherits System.Windows.Forms.Form

End Class
