Public Class RPMlim_save_slk
    Inherits System.Windows.Forms.Form
    Public TextBox1 As New TextBox
End Class
