Partial Class RPMlim_kurve
    Inherits System.Windows.Forms.Form

End Class
