''' <summary>
''' Tests the CSV import window frmShowCsv on bank export files written into a fresh folder, opened
''' either from the main window's CSV button and file dialog or directly with ShowDialog. The
''' marking button flags the lines that are not bookings, the delete button removes the marked rows
''' after a question, and taking over rewrites the file. The first test follows that whole path and
''' checks the window position, grid size, marks and the rewritten file. The second covers a file
''' with too few fields and a delete with no rows marked.
''' </summary>
Public Class CsvTests
    Private Const Kopf = "Buchungstag;Valuta;Empfänger;Verwendungszweck;Betrag"
    Private Const Daten1 = "01.01.2025;01.01.2025;Firma Müller;Lohn;2500,00"
    Private Const Daten2 = "02.01.2025;02.01.2025;Vermieter;""Miete"";-800,00"

    ''' <summary>
    ''' Besides writing the lines with CRLF and a final CRLF, this sets the shared PfadCsvFile; the
    ''' second test opens frmShowCsv without handing it a path, after only this assignment.
    ''' </summary>
    Private Shared Function Csv(ordner As String, ParamArray zeilen() As String) As String
        PfadCsvFile = Path.Combine(ordner, "Umsatz.csv")
        File.WriteAllText(PfadCsvFile, String.Join(vbCrLf, zeilen) & vbCrLf)
        Return PfadCsvFile
    End Function

    ''' <summary>
    ''' Indexes of the selected grid rows, in the order the Selected collection gives them.
    ''' </summary>
    Private Shared Function Markiert(f As frmShowCsv) As Integer()
        Return f.TabImport.Rows.Selected.Select(Function(r) r.Index).ToArray()
    End Function

    <Fact>
    Public Sub CsvBereinigenAusHauptfenster()
        Dim ordner = NeuerOrdner()
        ' Six file lines: title, field names, two bookings, an empty line and a balance line. With
        ' the grid's row 0 and column 0 as headers this gives 7x6, and cell (4,4) is the purpose
        ' of the second booking, "Miete" without its quotes. Rows 1, 5 and 6 are the title, empty
        ' and balance lines that get marked.
        Dim datei = Csv(ordner, "Umsätze Girokonto;Januar 2025", Kopf, Daten1, Daten2, "", "Kontostand;;;;1700,00")
        ' The steps run on the window's message loop and only store values; the asserts run after
        ' Programm has returned.
        Dim marken As Integer() = Nothing, gleicheLage = False, zellen = ""
        Ablauf.Programm(SchreibeTabelle(ordner),
            Ablauf.Bei(Of frmBankkonten)(Sub(f) f.btnCsv.PerformClick()),
            Ablauf.Datei(datei),
            Ablauf.Bei(Of frmShowCsv)(Sub(f)
                                          ' The import window is expected to take exactly the
                                          ' bounds of oFormImp.
                                          gleicheLage = f.Bounds = oFormImp.Bounds
                                          zellen = f.TabImport.Rows.Count & "x" & f.TabImport.Cols.Count & " " & CStr(f.TabImport.GetData(4, 4))
                                          f.Button2.PerformClick()
                                      End Sub),
            Ablauf.Antwort("Überprüfen Sie die markierten Zeilen", "OK"),
            Ablauf.Bei(Of frmShowCsv)(Sub(f)
                                          marken = Markiert(f)
                                          f.Button1.PerformClick()
                                      End Sub),
            Ablauf.Antwort("wirklich gelöscht", "Yes"),
            Ablauf.Antwort("Änderungen übernehmen", "OK"),
            Ablauf.Bei(Of frmShowCsv)(Sub(f) f.cmdUebernehmen.PerformClick()),
            Ablauf.Schliesse(Of frmBankkonten)())
        Assert.True(gleicheLage)
        Assert.Equal("7x6 Miete", zellen)
        Assert.Equal({1, 5, 6}, marken)
        Assert.Equal({&HFF, &HFE}, File.ReadAllBytes(datei).Take(2).Select(Function(b) CInt(b)))
        Assert.Equal(String.Join(vbCrLf, Kopf, Daten1, Daten2.Replace("""", "")) & vbCrLf, File.ReadAllText(datei))
    End Sub

    <Fact>
    Public Sub ZuWenigFelderOderNichtsMarkiert()
        Dim ordner = NeuerOrdner()
        oFormImp = New Form
        Csv(ordner, "a;b;c", "1;2;3")
        Dim meldungen = Ablauf.Starte(Sub() Call New frmShowCsv().ShowDialog(),
            Ablauf.Bei(Of frmShowCsv)(Sub(f) f.Button2.PerformClick()),
            Ablauf.Antwort("Keine gültigen Daten gefunden!", "OK"),
            Ablauf.Schliesse(Of frmShowCsv)())
        ' Only the "no valid data" box appears; the three-field file produces no other message.
        Assert.Single(meldungen)

        ' Without an empty line after the data only the lines above the field names are marked;
        ' with the marks taken away, delete changes nothing.
        Csv(ordner, "Umsätze", Kopf, Daten1, Daten2)
        Dim marken As Integer() = Nothing, zeilen = 0
        Ablauf.Starte(Sub() Call New frmShowCsv().ShowDialog(),
            Ablauf.Bei(Of frmShowCsv)(Sub(f) f.Button2.PerformClick()),
            Ablauf.Antwort("Überprüfen Sie die markierten Zeilen", "OK"),
            Ablauf.Bei(Of frmShowCsv)(Sub(f)
                                          marken = Markiert(f)
                                          ' Only the title row is marked here (see the asserts).
                                          ' Deselecting it leaves nothing to delete, so no
                                          ' confirmation box is expected; none of the queued steps
                                          ' would answer one.
                                          f.TabImport.Rows(1).Selected = False
                                          f.Button1.PerformClick()
                                          zeilen = f.TabImport.Rows.Count
                                          f.btnClose.PerformClick()
                                      End Sub))
        Assert.Equal({1}, marken)
        ' 5 rows are the header row plus the four file lines, all kept.
        Assert.Equal(5, zeilen)
    End Sub
End Class
