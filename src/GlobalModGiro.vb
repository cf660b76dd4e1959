''' <summary>
''' Gemeinsame Werte der Formulare: Filter, Pfade, Drucktext und Aussehen der Tabellen.
''' </summary>
Public Module GlobalModGiro
    'Filter aus Dialog1 / frmDialog2
    Public Jahr As String = ""
    Public FiMo As Integer = -1         ' Monat (Januar = 0), -1 solange kein Monat gewählt ist
    Public FiMonat As String = ""
    Public FiAnm As String = ""
    Public FiAnm2 As String = ""
    Public AuswMo2 As Integer = 0       ' Monat bis (Januar = 1), 0 = kein Monat bis

    'Pfade: Ordner enden mit dem Pfadtrenner
    Public PfadKonten As String = ""
    Public PfadUser As String = ""
    Public PfadTabelle As String = ""
    Public PfadCsvFile As String = ""
    Public aktKonto As String = ""

    Public DrckTxt As String = ""
    Public xSave As Boolean = False

    'Alternative Zeilenfarbe und Rahmen der Tabellen
    Public lr As Integer = 235
    Public lg As Integer = 245
    Public lb As Integer = 255
    Public Border As C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.XpThemes
    Public Linien As C1.Win.C1FlexGrid.BorderStyleEnum = C1.Win.C1FlexGrid.BorderStyleEnum.Flat

    'Fenster, dessen Größe und Lage frmShowCsv übernimmt
    Public oFormImp As Form
End Module
