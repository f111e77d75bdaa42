Namespace My.Resources

    '''<summary>
    '''  Eine stark typisierte Ressourcenklasse zum Suchen von lokalisierten Zeichenfolgen usw.
    '''</summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0")> _
    Public Class Resource1

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Private Shared resourceCulture As Global.System.Globalization.CultureInfo

        Friend Sub New()
        End Sub

        '''<summary>
        '''  Gibt die zwischengespeicherte ResourceManager-Instanz zurück, die von dieser Klasse verwendet wird.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("WelbeDor.Resource1", GetType(Resource1).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  Überschreibt die CurrentUICulture-Eigenschaft des aktuellen Threads für alle
        '''  Ressourcenzuordnungen, die diese stark typisierte Ressourcenklasse verwenden.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        Public Shared ReadOnly Property aktiverParameterdatensatz() As String
            Get
                Return ResourceManager.GetString("aktiverParameterdatensatz", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property AktuellerArbeitspunkt() As String
            Get
                Return ResourceManager.GetString("AktuellerArbeitspunkt", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property AktuellesServosignal() As String
            Get
                Return ResourceManager.GetString("AktuellesServosignal", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Aussteuerung() As String
            Get
                Return ResourceManager.GetString("Aussteuerung", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Batteriespannung() As String
            Get
                Return ResourceManager.GetString("Batteriespannung", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Blindstrom() As String
            Get
                Return ResourceManager.GetString("Blindstrom", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Drehmoment() As String
            Get
                Return ResourceManager.GetString("Drehmoment", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Drehmomentregelung() As String
            Get
                Return ResourceManager.GetString("Drehmomentregelung", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Drehzahl() As String
            Get
                Return ResourceManager.GetString("Drehzahl", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Drehzahl2() As String
            Get
                Return ResourceManager.GetString("Drehzahl2", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property DrehzahlArbeitspunkt() As String
            Get
                Return ResourceManager.GetString("DrehzahlArbeitspunkt", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Drehzahlregelung() As String
            Get
                Return ResourceManager.GetString("Drehzahlregelung", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property DrehzahlRPM() As String
            Get
                Return ResourceManager.GetString("DrehzahlRPM", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Eingabeungültig() As String
            Get
                Return ResourceManager.GetString("Eingabeungültig", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Feststellbremseaktiv() As String
            Get
                Return ResourceManager.GetString("Feststellbremseaktiv", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Feststellbremseinaktiv() As String
            Get
                Return ResourceManager.GetString("Feststellbremseinaktiv", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Firmwarealt() As String
            Get
                Return ResourceManager.GetString("Firmwarealt", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Firmwaremussaktuallisiertwerden() As String
            Get
                Return ResourceManager.GetString("Firmwaremussaktuallisiertwerden", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property IDAbfragenichtmöglich() As String
            Get
                Return ResourceManager.GetString("IDAbfragenichtmöglich", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property KeineaktuelleLORMETROFirmwareaufderLORMETROHardwaregefunden() As String
            Get
                Return ResourceManager.GetString("KeineaktuelleLORMETROFirmwareaufderLORMETROHardwaregefunden", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property LORMETROTracespeicherlöschen() As String
            Get
                Return ResourceManager.GetString("LORMETROTracespeicherlöschen", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Motorstrom() As String
            Get
                Return ResourceManager.GetString("Motorstrom", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Ringpuffermitca() As String
            Get
                Return ResourceManager.GetString("Ringpuffermitca", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property rückwärtsdrehen() As String
            Get
                Return ResourceManager.GetString("rückwärtsdrehen", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property secAufzeichnungslänge() As String
            Get
                Return ResourceManager.GetString("secAufzeichnungslänge", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property secfrei() As String
            Get
                Return ResourceManager.GetString("secfrei", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property secvon() As String
            Get
                Return ResourceManager.GetString("secvon", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Servosignal() As String
            Get
                Return ResourceManager.GetString("Servosignal", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Servosignal1() As String
            Get
                Return ResourceManager.GetString("Servosignal1", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property SinusLeistungsStellernichtausschalten() As String
            Get
                Return ResourceManager.GetString("SinusLeistungsStellernichtausschalten", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property SollFirmwarewirklichaktualisiertwerden() As String
            Get
                Return ResourceManager.GetString("SollFirmwarewirklichaktualisiertwerden", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Strom() As String
            Get
                Return ResourceManager.GetString("Strom", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Tracespeichernoch() As String
            Get
                Return ResourceManager.GetString("Tracespeichernoch", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Tracespeichervoll() As String
            Get
                Return ResourceManager.GetString("Tracespeichervoll", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Tracespeicherwirdgelöscht() As String
            Get
                Return ResourceManager.GetString("Tracespeicherwirdgelöscht", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TrackArbeitspunkt() As String
            Get
                Return ResourceManager.GetString("TrackArbeitspunkt", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TrackCursor() As String
            Get
                Return ResourceManager.GetString("TrackCursor", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TrackLaden() As String
            Get
                Return ResourceManager.GetString("TrackLaden", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TrackLoeschen() As String
            Get
                Return ResourceManager.GetString("TrackLoeschen", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TrackSpeichern() As String
            Get
                Return ResourceManager.GetString("TrackSpeichern", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property UIVektoren() As String
            Get
                Return ResourceManager.GetString("UIVektoren", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ungültig() As String
            Get
                Return ResourceManager.GetString("ungültig", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property vom() As String
            Get
                Return ResourceManager.GetString("vom", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property von10Durchläufen() As String
            Get
                Return ResourceManager.GetString("von10Durchläufen", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property vorwärtsdrehen() As String
            Get
                Return ResourceManager.GetString("vorwärtsdrehen", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property WelbeDorbitteneustarten() As String
            Get
                Return ResourceManager.GetString("WelbeDorbitteneustarten", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
