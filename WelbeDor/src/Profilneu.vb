' Stromprofil-Fenster: nichts öffnet es, nur LORMETRO.AlleFormsClose schließt es.
Public Class Profilneu
    Inherits System.Windows.Forms.Form
End Class
