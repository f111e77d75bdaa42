''' <summary>
''' ProgressBar that ORs style bit &amp;H4 into its creation parameters, which Windows progress
''' controls treat as vertical.
''' </summary>
Public Class VerticalProgressbar
    Inherits ProgressBar

    Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
        Get
            Dim cp = MyBase.CreateParams
            cp.Style = cp.Style Or &H4
            Return cp
        End Get
    End Property

End Class
