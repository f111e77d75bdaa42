''' <summary>
''' Bootloader des Reglers: Abfrage beim Start und Firmware-Update. Eine Firmwaredatei ist das Abbild
''' in Blöcken zu 2064 Byte (16 Byte Kopf + 2048 Byte Daten), die unverändert gesendet werden. Der Kopf
''' des ersten Blocks nennt Projekt ([0]) und Version ([1..2], niederwertiges Byte zuerst).
''' </summary>
Partial Public Class Boot
    Private LORMETRO_DLL As New LORMETRO_DLL
    Private Const Blocklänge As Integer = 2064

    ''' <summary>
    ''' echoUSB(0) liefert FF, wenn nichts antwortet (die Firmware läuft); der Bootloader antwortet
    ''' mit einem Byte, dem Projekt.
    ''' </summary>
    Public Function bootloader_abfrage(ByRef Projekt As Byte) As Byte
        Dim Antwort As Byte
        LORMETRO_DLL.echoUSB(0, Antwort)
        If Antwort <> &HFF Then
            Projekt = Antwort
            Return 1
        End If
        Return 0
    End Function

    ''' <summary>
    ''' Fragt nach der Firmwaredatei und lädt sie. Modus 0: die Firmware läuft noch, 1: der
    ''' Bootloader läuft schon.
    ''' </summary>
    Public Sub boot_firmware(ByVal Projekt As Byte, ByVal Modus As Byte, ByVal Version As Short)
        Using Dialog As New OpenFileDialog
            Dialog.Title = "Firmwaredatei wählen"
            Dialog.Filter = "Firmware (*.bin)|*.bin|Alle Dateien (*.*)|*.*"
            If Dialog.ShowDialog() = DialogResult.OK Then
                Firmware_laden(Dialog.FileName, Projekt, Modus, Version)
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Prüft die Datei (Projekt gleich, Version nicht älter als Version), startet im Modus 0 den
    ''' Bootloader (Com_SLP_BOOT), sendet die Blöcke mit echoUSB_SLR und startet den Regler neu
    ''' (COM_R_HW); kehrt erst am Ende zurück. Der Fortschritt steht jedes Mal in einem neuen Fenster,
    ''' so dass ein zweites Update auch geht, nachdem der Aufrufer dieses Fenster geschlossen hat.
    ''' </summary>
    Public Sub Firmware_laden(ByVal Datei As String, ByVal Projekt As Byte, ByVal Modus As Byte, ByVal Version As Short)
        Dim Abbild() As Byte = IO.File.ReadAllBytes(Datei)
        If Abbild.Length = 0 OrElse Abbild.Length Mod Blocklänge <> 0 OrElse Abbild(0) <> Projekt OrElse Abbild(1) + Abbild(2) * 256 < Version Then
            MsgBox(My.Resources.Resource1.KeinkompatiblesFirmwarefilegewählt, MsgBoxStyle.Critical + MsgBoxStyle.SystemModal + MsgBoxStyle.MsgBoxSetForeground)
            Exit Sub
        End If
        Dim Block(Blocklänge - 1) As Byte
        Dim Antwort(3) As UShort
        Dim Fenster As New Boot
        Fenster.Label1.Text = My.Resources.Resource1.Firmwarewirdgeladen
        Fenster.ProgressBar1.Maximum = Abbild.Length \ Blocklänge
        Fenster.Show()
        Application.DoEvents()
        If Modus = 0 Then
            LORMETRO_DLL.Com_SLP_BOOT(1)
        End If
        For b = 0 To Fenster.ProgressBar1.Maximum - 1
            Array.Copy(Abbild, b * Blocklänge, Block, 0, Blocklänge)
            LORMETRO_DLL.echoUSB_SLR(Block, Antwort)
            Fenster.ProgressBar1.Value = b + 1
            Application.DoEvents()
        Next
        LORMETRO_DLL.COM_R_HW()
        Fenster.Close()
    End Sub

    ''' <summary>
    ''' Wie PW.SpracheWählen: 0 Deutsch, sonst Englisch.
    ''' </summary>
    Public Sub SpracheWählen(ByRef Sprache_LORMETRO As Byte)
        LORMETRO_DLL.SpracheWählen(Sprache_LORMETRO)
    End Sub
End Class
