Partial Class Form2_Main
    Inherits System.Windows.Forms.Form

End Class
