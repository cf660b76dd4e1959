''' <summary>
''' Tests frmSummen, opened from the main window's sums button, on bookings of this and last year.
''' The tests cover the monthly and yearly sums, the booking grid's columns, filtering by a remark,
''' changing a category in the grid and saving it, and the hint shown when no category is EINNAHMEN
''' or AUSGABEN. Summen puts each test's steps between opening the window and closing both windows.
''' The shared Jahr picks the year shown first.
''' </summary>
Public Class SummenTests
    ''' <summary>
    ''' Both years are taken once, when the class is first used, so every test of a run uses the
    ''' same pair.
    ''' </summary>
    Private Shared ReadOnly Jahr1 As String = CStr(Now.Year), Jahr0 As String = CStr(Now.Year - 1)

    ''' <summary>Bookings of this and last year, not in date order; remarks in column 7.</summary>
    Private Shared Function Konto(ordner As String) As String
        ' This year: January 2500 and -800, February 2500 and -1200,50. Last year: March 1000 and
        ' -300.
        Return SchreibeTabelle(ordner,
            {"10.02." & Jahr1, "-1200,50", "Strom", "AUSGABEN"},
            {"15.01." & Jahr1, "2500,00", "Gehalt", "EINNAHMEN"},
            {"20.01." & Jahr1, "-800,00", "Miete", "AUSGABEN"},
            {"03.02." & Jahr1, "2500,00", "Gehalt", "EINNAHMEN"},
            {"05.03." & Jahr0, "1000,00", "Gehalt", "EINNAHMEN"},
            {"07.03." & Jahr0, "-300,00", "Miete", "AUSGABEN"})
    End Function

    Private Shared Function Zeile(f As frmSummen, r As Integer, Optional bis As Integer = 4) As String
        ' Columns 1 to bis of row r joined by spaces; Convert.ToString turns an empty cell into
        ' "".
        Return String.Join(" ", Enumerable.Range(1, bis).Select(Function(c) Convert.ToString(f.tabSummen.GetData(r, c))))
    End Function

    ''' <summary>Opens frmSummen on the table as the program does, runs the steps, closes both windows.</summary>
    Private Shared Function Summen(tabelle As String, ParamArray schritte() As Ablauf.Schritt) As List(Of String)
        Dim alle As New List(Of Ablauf.Schritt) From {Ablauf.Bei(Of frmBankkonten)(Sub(f) f.btnSummen.PerformClick())}
        alle.AddRange(schritte)
        ' The closing steps are queued last, so Starte fails if a test's own steps are not all
        ' reached.
        alle.Add(Ablauf.Schliesse(Of frmSummen)())
        alle.Add(Ablauf.Schliesse(Of frmBankkonten)())
        Return Ablauf.Programm(tabelle, alle.ToArray())
    End Function

    <Fact>
    Public Sub MonatssummenAusHauptfenster()
        ' With Jahr empty the current year is shown.
        Jahr = ""
        Dim werte As New List(Of String)
        Dim meldungen = Summen(Konto(NeuerOrdner()),
            Ablauf.Bei(Of frmSummen)(Sub(f)
                                         werte.Add(Zeile(f, 1)) : werte.Add(Zeile(f, 2)) : werte.Add(Zeile(f, 3)) : werte.Add(Zeile(f, 13))
                                         werte.Add(String.Join(" ", f.cboJahr.Items.Cast(Of Object)))
                                         werte.Add(CStr(f.TabGiro.GetData(1, 2)))
                                         werte.Add(String.Join(" ", Enumerable.Range(1, 10).Where(Function(c) Not f.TabGiro.Cols(c).Visible)))
                                         werte.Add(String.Join(" ", Enumerable.Range(1, 10).Where(Function(c) f.TabGiro.Cols(c).AllowEditing)))
                                         werte.Add(f.chkProzEinAusSa.Enabled & " " & f.chkProzAusSald.Enabled)
                                     End Sub))
        Assert.Empty(meldungen)
        ' Worked example for February: 2500 + (-1200,5) = 1299,5. The year row adds January and
        ' February: 5000, -2000,5, 2999,5. The grid's first row is the oldest booking, columns 1,
        ' 7, 9 and 10 are hidden, and only column 8 can be edited.
        Assert.Equal({"Januar 2500 -800 1700", "Februar 2500 -1200,5 1299,5", "März 0 0 0", "Jahr 5000 -2000,5 2999,5",
                      Jahr0 & " " & Jahr1, "05.03." & Jahr0, "1 7 9 10", "8", "True True"}, werte)
    End Sub

    <Fact>
    Public Sub JahrAnmerkungUndZuordnung()
        Jahr = Jahr0
        Dim tabelle = Konto(NeuerOrdner())
        Dim werte As New List(Of String), speichern = False
        Summen(tabelle,
            Ablauf.Bei(Of frmSummen)(Sub(f)
                                         ' Last year has only March: 1000, -300, 700, the same as
                                         ' the year row, and chkProzAusSald is disabled.
                                         werte.Add(Zeile(f, 3) & " / " & Zeile(f, 13) & " / " & f.chkProzAusSald.Enabled)
                                         f.cboJahr.SelectedItem = Jahr1
                                         Dim eintrag = f.lstSumAnm.GetItemRectangle(f.lstSumAnm.Items.IndexOf("Miete"))
                                         ' Clicking inside the item's rectangle selects "Miete" as
                                         ' a mouse click does.
                                         Ablauf.Klicke(f.lstSumAnm, eintrag.X + 2, eintrag.Y + 2)
                                         f.btnAnm.PerformClick()
                                         ' The remark filter shows column 5 captioned MIETE;
                                         ' January carries -800 there.
                                         werte.Add(f.tabSummen.Cols(5).Visible & " " & f.tabSummen.Cols(5).Caption & " " & Zeile(f, 1, 5) & " / " & Zeile(f, 3))
                                         ' Row 3 (by date) is this January's income; a click makes its category cell current, a second opens the list.
                                         Dim g = f.TabGiro, x = Enumerable.Range(0, 8).Where(Function(c) g.Cols(c).Visible).Sum(Function(c) g.Cols(c).Width) + 5
                                         ' x above lands 5 pixels into column 8, after the visible
                                         ' widths of columns 0 to 7. A row is the larger of the
                                         ' default size and the font height + 4, so 3 rows down
                                         ' plus 5 falls in row 3, below header row 0.
                                         Dim y = 3 * Math.Max(g.Rows.DefaultSize, g.Font.Height + 4) + 5
                                         Ablauf.Klicke(g, x, y)
                                         Ablauf.Klicke(g, x, y)
                                         ' The first ComboBox found inside the grid is its cell
                                         ' editor.
                                         Ablauf.Finde(Of ComboBox)(g, Function(c) True).SelectedItem = "PRIVAT"
                                         ' The grid holds the focus again after the edit, so F12 reaches the form.
                                         Ablauf.Taste(Ablauf.Finde(Of Control)(f, Function(c) c.Focused), Keys.F12)
                                         werte.Add(CStr(f.btnAnpassen.Visible))
                                         speichern = f.cmdBuchen.Visible
                                         ' cmdBuchen saves the changed category to the table file.
                                         f.cmdBuchen.PerformClick()
                                     End Sub))
        Assert.Equal({"März 1000 -300 700 / Jahr 1000 -300 700 / False", "True MIETE Januar 2500 -800 1700 -800 / März 0 0 0", "True"}, werte)
        Assert.True(speichern)
        Jahr = Jahr1
        Summen(tabelle, Ablauf.Bei(Of frmSummen)(Sub(f) werte.Add(Zeile(f, 1) & " " & CStr(f.TabGiro.GetData(3, 8)))))
        ' Reopened on this year, the 2500 income now has category PRIVAT and no longer counts, so
        ' January reads 0, -800, -800.
        Assert.Equal("Januar 0 -800 -800 PRIVAT", werte(3))
    End Sub

    <Fact>
    Public Sub HinweisUndZuordnungAusAnmerkung()
        Jahr = Jahr1
        Dim ordner = NeuerOrdner()
        ' The remarks (column 7) say EINNAHMEN and AUSGABEN, but the categories (column 8) are
        ' DIVERSES and empty, which brings up the hint.
        Dim tabelle = SchreibeTabelle(ordner, {"15.01." & Jahr1, "2500,00", "EINNAHMEN", "DIVERSES"}, {"20.01." & Jahr1, "-800,00", "AUSGABEN", ""})
        Dim hinweis = "weder [EINNAHMEN] noch [AUSGABEN]"
        Dim werte As New List(Of String)
        ' A missing table file gives the same hint and a grid of only one row.
        Summen(Path.Combine(ordner, "fehlt.txt"), Ablauf.Antwort(hinweis, "OK"),
               Ablauf.Bei(Of frmSummen)(Sub(f) werte.Add(CStr(f.TabGiro.Rows.Count))))
        Summen(tabelle, Ablauf.Antwort(hinweis, "OK"),
            Ablauf.Bei(Of frmSummen)(Sub(f)
                                         f.TabGiro.Focus()
                                         Ablauf.Taste(f.TabGiro, Keys.F12)
                                         werte.Add(CStr(f.btnAnpassen.Visible))
                                         ' After F12 shows btnAnpassen, it copies each remark into
                                         ' the category, so the third opening shows no hint and
                                         ' the file's columns 7 and 8 match.
                                         f.btnAnpassen.PerformClick()
                                     End Sub))
        Dim meldungen = Summen(tabelle, Ablauf.Bei(Of frmSummen)(Sub(f) werte.Add(Zeile(f, 1))))
        Assert.Empty(meldungen)
        Assert.Equal({"1", "True", "Januar 2500 -800 1700"}, werte)
        Assert.All(File.ReadAllLines(tabelle), Sub(z) Assert.Equal(z.Split(ControlChars.Tab)(6), z.Split(ControlChars.Tab)(7)))
    End Sub
End Class
