Partial Class mdiMenuPrinJalnenex
    Inherits System.Windows.Forms.Form

End Class
