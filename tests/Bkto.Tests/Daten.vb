''' <summary>Test data: a fresh folder with a remark list and an account table file.</summary>
Public Module Daten
    ''' <summary>A fresh data folder; the shared filter values start as in a newly started program.</summary>
    Public Function NeuerOrdner() As String
        FiMo = -1 : FiMonat = "" : FiAnm = "" : FiAnm2 = "" : AuswMo2 = 0 : DrckTxt = ""
        Dim ordner = Path.Combine(Path.GetTempPath(), "bkto-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(ordner)
        File.WriteAllText(Path.Combine(ordner, "CboAnm.txt"), "Miete, Strom" & vbCrLf & "Gehalt" & vbCrLf & "Strom" & vbCrLf)
        Return ordner
    End Function

    ''' <summary>Writes the table file: per booking its date, amount, remark and category into columns 2, 4, 7 and 8.</summary>
    Public Function SchreibeTabelle(ordner As String, ParamArray buchungen()() As String) As String
        Dim datei = Path.Combine(ordner, "Giro.txt")
        Dim zeilen = buchungen.Select(Function(b, i) String.Join(vbTab, {CStr(i + 1), b(0), b(0), b(1), "Empfänger", "Text", b(2), b(3), "", ""}))
        File.WriteAllText(datei, String.Join(vbCrLf, zeilen) & vbCrLf, Text.Encoding.Unicode)
        Return datei
    End Function
End Module
