Partial Class formDefaultValues
    Inherits System.Windows.Forms.Form


End Class
