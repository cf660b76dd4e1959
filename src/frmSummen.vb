' Builds a yearly summary of a transaction grid. TabGiro is loaded from a tab-separated Unicode
' file, and rows whose column 8 category reads EINNAHMEN or AUSGABEN have their column 4 amounts
' added per month of the selected year into tabSummen. In tabSummen, rows 1 to 12 are months and
' row 13 is the year; column 2 holds income, column 3 expenses, column 4 their sum, and column 5,
' on demand, totals for one annotation from column 7. The load handler runs setup, loading,
' labelling and summing in a fixed order, and the year combo and the option checkboxes rerun the
' summing. The fields auswJahr and w are shared: auswJahr filters every sum, and w is the pixel
' width that OwnerDrawCell uses as the full length of the bar painted behind each amount.
Option Strict Off
Option Explicit On
Public Class frmSummen
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Full bar width in pixels for columns 2 to 4. tabSumEinrichten sets it for three columns and
    ''' btnAnm_Click recomputes it for four, and OwnerDrawCell scales every bar against it.
    ''' </summary>
    Dim w As Integer = 0
    ''' <summary>
    ''' Year filter, compared as text with the year of each transaction date. The load handler and
    ''' cboJahr_SelectedIndexChanged overwrite it.
    ''' </summary>
    Dim auswJahr As String = Bkto.GlobalModGiro.Jahr

    Private Sub frmSummen_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' F12 is the only shown path that makes btnAnpassen visible; that button overwrites every
        ' category in column 8 and saves the file.
        If e.KeyCode = Keys.F12 Then
            btnAnpassen.Visible = True

        End If
    End Sub

    Private Sub frmSummen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Takes the position and size of frmBankkonten, so the summary opens over that window.
        Me.Left = frmBankkonten.Left
        Me.Width = frmBankkonten.Width
        Me.Height = frmBankkonten.Height
        Me.Top = frmBankkonten.Top

        Dim i As Integer
        ' An empty year falls back to the current year, converted to text for the later
        ' comparisons.
        auswJahr = GlobalModGiro.Jahr
        If auswJahr = "" Then auswJahr = Now.Year

        lstSumAnm.Items.Clear()
        Try
            ' The annotation list offered for column 5 totals is copied from the annotation combo
            ' of frmBankkonten; a failure is reported and loading continues.
            For i = 0 To frmBankkonten.cboEditAnm.Items.Count - 1
                lstSumAnm.Items.Add(frmBankkonten.cboEditAnm.Items(i).ToString)
            Next
        Catch ex As Exception
            Windows.Forms.MessageBox.Show("Fehler beim Erfassen der Anmerkungen  " & Err.Description)
        End Try


        ' Order matters below. The transaction grid must be loaded before the sums, and
        ' tabSumEinrichten creates the 15 rows and 6 columns that LadeTabSum and the sums write
        ' into. Owner drawing is switched on so bars appear as soon as values exist.
        tabSummen.DrawMode = C1.Win.C1FlexGrid.DrawModeEnum.OwnerDraw
        TabelleEinrichten()   'Tabelle Giro einrichten
        LadeTabelle()
        tabSumEinrichten()    'Irgendwelche Einstellungen
        LadeTabSum()          'Felder und Ü-schriften einschreiben
        PruefeSumEinAus()    'Prüfen ob Einnahmen oder Ausgaben
        SummenEinnahmen()     'Monatliche Summe der Einnahmen
        SummenAusgaben()      'Monatliche Summe der Ausgaben
        AuswahlZuordnung()
        ' Counts months with nonzero income, stopping after three. The bar options are enabled
        ' only when at least two months have income: income in January and March gives 2 and
        ' enables them, while income in one month only leaves them disabled.
        Dim pruef As Integer = 0
        With tabSummen
            For i = 1 To 12
                If pruef > 2 Then Exit For
                If .GetData(i, 2) <> 0 Then pruef = pruef + 1
            Next
            If pruef > 1 Then
                chkProzEinAusSa.Enabled = True
                chkProzAusSald.Enabled = True
            Else
                chkProzEinAusSa.Enabled = False
                chkProzAusSald.Enabled = False
            End If

        End With
        TabGiro.Cols(1).Visible = False
        TabGiro.Cols(7).Visible = False
        TabGiro.Cols(9).Visible = False
        TabGiro.Cols(10).Visible = False

        With cboJahr
            Dim zDat As Date = Nothing
            Dim aJahr As String = ""
            Dim letztesJahr As String = ""
            Dim xjahr As Integer = 0
            Try
                .Items.Clear()
                ' Adds a year only when it differs from the previous row's year, so only adjacent
                ' duplicates are skipped. The list therefore depends on the row order of column 2,
                ' which LadeTabelle sorts ascending before this runs.
                For xjahr = 1 To TabGiro.Rows.Count - 1
                    If IsDate(TabGiro.GetData(xjahr, 2)) Then
                        zDat = TabGiro.GetData(xjahr, 2)
                        aJahr = zDat.Year
                        If letztesJahr <> aJahr Then .Items.Add(aJahr)
                        letztesJahr = zDat.Year
                    End If
                Next
            Catch ex As Exception
                Windows.Forms.MessageBox.Show("Fehler beim Lesen der Liste Jahr")
            End Try
            .Text = auswJahr
        End With

    End Sub

    ''' <summary>
    ''' Prepares TabGiro before loading: it clears the data rows, makes every column read-only
    ''' except column 8, the category the sums filter on, and hides columns 1, 7, 9 and 10.
    ''' </summary>
    Private Sub TabelleEinrichten()
        Dim d1 As Integer = 0
        With TabGiro
            .ScrollBars = ScrollBars.Both
            .AllowDelete = False
            .HighLight = C1.Win.C1FlexGrid.HighLightEnum.Always
            .SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell
            .KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
            .FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.Light
            .ForeColor = Color.Black
            'Alternativen Zeilenfarben
            .Styles.Alternate.BackColor = Color.FromArgb(GlobalModGiro.lr, GlobalModGiro.lg, GlobalModGiro.lb)
            .BorderStyle = GlobalModGiro.Border
            .Styles.Normal.Border.Style = GlobalModGiro.Linien
            .ExtendLastCol = False 'ob letzte Spalte rechts bis zum Rand ausgedehnt werden soll
            .Rows.Count = 1
            For d1 = 1 To .Cols.Count - 1
                .Cols(d1).AllowEditing = False 'vorerst alle Spalten nicht editierbar
            Next
            ' Column 8 is the only column made editable here. An edit reveals cmdBuchen through
            ' AfterEdit, and AuswahlZuordnung gives the column a fixed choice list.
            .Cols(8).AllowEditing = True
            .Cols(8).DataType = GetType(String)
            .Cols(8).Style.BackColor = Color.Honeydew
            .Cols(1).Visible = False
            .Cols(9).Visible = False
            .Cols(10).Visible = False
            .Cols(7).Visible = False 'Spalte Anmerkung

        End With
    End Sub

    ''' <summary>
    ''' Fills TabGiro from GlobalModGiro.PfadTabelle in the same tab-separated Unicode format that
    ''' cmdBuchen and btnAnpassen save. With an empty path it returns at once, leaving only the
    ''' header row and skipping the widths and the sort below; with a missing file it continues with
    ''' only the header row.
    ''' </summary>
    Private Sub LadeTabelle()
        Dim d1 As Integer = 0
        With TabGiro
            .Rows.Count = 1
            'Prüfen ob Datei existiert
            If GlobalModGiro.PfadTabelle = "" Then
                Exit Sub
            ElseIf My.Computer.FileSystem.FileExists(GlobalModGiro.PfadTabelle) Then
                .LoadGrid(GlobalModGiro.PfadTabelle, C1.Win.C1FlexGrid.FileFormatEnum.TextTab, C1.Win.C1FlexGrid.FileFlags.None, System.Text.Encoding.Unicode)
            Else 'Tabelle neu einrichten
                .Rows.Count = 1
            End If
            For d1 = 2 To TabGiro.Cols.Count - 1
                .Cols(d1).WidthDisplay = 100
            Next

            ' Ascending sort on the date column; the year list built in the load handler relies on
            ' rows of one year being adjacent.
            .Sort(C1.Win.C1FlexGrid.SortFlags.Ascending, 2)
        End With
    End Sub

    ''' <summary>
    ''' Writes month names into column 1 of rows 1 to 12 and the year label into row 13; the amounts
    ''' are written separately by the summing methods.
    ''' </summary>
    Private Sub LadeTabSum()
        With tabSummen
            .Redraw = False
            Try
                'Felder einschreiben
                .SetData(1, 1, "Januar")
                .SetData(2, 1, "Februar")
                .SetData(3, 1, "März")
                .SetData(4, 1, "April")
                .SetData(5, 1, "Mai")
                .SetData(6, 1, "Juni")
                .SetData(7, 1, "Juli")
                .SetData(8, 1, "August")
                .SetData(9, 1, "September")
                .SetData(10, 1, "Oktober")
                .SetData(11, 1, "November")
                .SetData(12, 1, "Dezember")
                .SetData(13, 1, "Jahr")
                .AutoSizeCols(1, 1, 15)
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
            .Redraw = True
        End With
    End Sub

    ''' <summary>
    ''' Shapes tabSummen: row 0 is the header, rows 1 to 12 the months and row 13 the year totals,
    ''' and column 5 stays hidden until btnAnm_Click shows an annotation total.
    ''' </summary>
    Private Sub tabSumEinrichten()
        Dim Style1 As C1.Win.C1FlexGrid.CellStyle
        Style1 = tabSummen.Styles.Add("myStyle")
        Style1.Font = New System.Drawing.Font("Arial", 10, FontStyle.Regular)
        Dim d1 As Integer
        With tabSummen
            .Rows.Count = 15
            .Cols.Count = 6
            .Cols(5).Visible = False 'Spalte Summe Anmerkung ausblenden
            .SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.ListBox
            .HighLight = C1.Win.C1FlexGrid.HighLightEnum.Always
            .KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
            .KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
            .FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.Light

            .Font = Style1.Font
            'Alternativen Zeilenfarben füllen
            .ForeColor = Color.Black
            .Styles.Alternate.BackColor = System.Drawing.Color.LightYellow
            .Styles.Highlight.BackColor = System.Drawing.Color.LightGreen
            .Styles.Highlight.ForeColor = System.Drawing.Color.Black
            .Styles.EmptyArea.Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.None
            .ExtendLastCol = False

            .ScrollBars = System.Windows.Forms.ScrollBars.Both

            For d1 = 1 To .Cols.Count - 1
                .Cols(d1).AllowEditing = False

            Next
            .Cols(1).DataType = GetType(String)
            .Cols(1).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter

            ' Splits the width left after columns 0 and 1 into three and subtracts 100. A 900
            ' pixel grid with columns 0 and 1 at 20 and 80 gives 800 / 3 = 267 after CInt, then w
            ' = 167. LadeTabSum autosizes column 1 only after this runs, so w uses column 1's
            ' earlier width.
            w = (.Width - (.Cols(1).WidthDisplay + .Cols(0).WidthDisplay))
            w = CInt(w / 3)
            w = w - 100
            .Cols(2).WidthDisplay = w
            .Cols(3).WidthDisplay = w
            .Cols(4).WidthDisplay = w
        End With

    End Sub

    ''' <summary>
    ''' For each month 1 to 12, adds column 4 of every row whose category reads EINNAHMEN in any
    ''' letter case and whose date falls in that month of auswJahr, writing the total to column 2 of
    ''' that month's row.
    ''' </summary>
    Private Sub SummenEinnahmen()
        With TabGiro
            .Redraw = False 'Redraw
            Dim zDat As Date ' 
            Dim cmonth As String = ""
            Dim cYear As String = ""
            Dim saldoJ, saldoM, saldoS As Decimal
            saldoJ = 0 : saldoM = 0 : saldoS = 0
            For j = 1 To 12
                saldoM = 0
                For i = 1 To .Rows.Count - 1
                    If i >= .Rows.Count Then Exit For
                    ' Convert.ToString turns an empty cell into an empty string, so the comparison
                    ' does not fail; the date in column 2 is read only for matching rows.
                    If Convert.ToString(.GetData(i, 8)).ToUpper = "EINNAHMEN" Then
                        zDat = .GetData(i, 2)
                        cmonth = zDat.Month
                        cYear = zDat.Year
                        ' cmonth is text compared with the integer j, which Option Strict Off
                        ' allows through conversion, so "3" matches j = 3; the year is compared as
                        ' text with auswJahr.
                        If cmonth = j And cYear = auswJahr Then
                            saldoM = saldoM + .GetData(i, 4)
                        End If
                    End If
                    ' The cell is rewritten after every row, so it ends holding the month total;
                    ' when the grid has data rows, a month without matches gets 0.
                    tabSummen.SetData(j, 2, saldoM)
                Next
            Next
            .Redraw = True 'draw
        End With
    End Sub

    ''' <summary>
    ''' Applies the same filter as SummenEinnahmen for AUSGABEN into column 3, then fills column 4
    ''' and the year row. It must run after SummenEinnahmen because column 4 adds the income already
    ''' in column 2.
    ''' </summary>
    Private Sub SummenAusgaben()
        With TabGiro
            .Redraw = False 'Redraw
            Dim zDat As Date ' 
            Dim cmonth As String = ""
            Dim cYear As String = ""
            Dim saldoJ, saldoM, saldoS As Decimal
            saldoJ = 0 : saldoM = 0 : saldoS = 0
            Dim i, j As Integer
            For j = 1 To 12
                saldoM = 0
                For i = 1 To .Rows.Count - 1
                    If Convert.ToString(.GetData(i, 8)).ToUpper = "AUSGABEN" Then
                        If i >= .Rows.Count Then Exit For
                        zDat = .GetData(i, 2)
                        cmonth = zDat.Month
                        cYear = zDat.Year
                        If cmonth = j And cYear = auswJahr Then
                            saldoM = saldoM + .GetData(i, 4)
                        End If
                    End If
                Next
                tabSummen.SetData(j, 3, saldoM)
            Next
            saldoJ = saldoJ + saldoM
            tabSummen.SetData(13, 2, saldoJ)

            Dim Summe As Decimal = 0
            For i = 1 To 12
                ' With expenses held as negative amounts, as OwnerDrawCell assumes, adding gives
                ' the month balance: income 2000 and expenses -1500 give 500.
                Summe = tabSummen.GetData(i, 2) + tabSummen.GetData(i, 3)
                tabSummen.SetData(i, 4, Summe)
            Next
            ' Row 13 gets the sums of rows 1 to 12 for columns 2, 3 and 4, replacing the value
            ' written to its column 2 just above.
            tabSummen.SetData(13, 2, tabSummen.Aggregate(C1.Win.C1FlexGrid.AggregateEnum.Sum, 1, 2, 12, 2))
            tabSummen.SetData(13, 3, tabSummen.Aggregate(C1.Win.C1FlexGrid.AggregateEnum.Sum, 1, 3, 12, 3))
            tabSummen.SetData(13, 4, tabSummen.Aggregate(C1.Win.C1FlexGrid.AggregateEnum.Sum, 1, 4, 12, 4))
            .Redraw = True 'draw
        End With

    End Sub

    ''' <summary>
    ''' Paints a bar behind amounts in rows 1 to 12, columns 2 to 4, whose width is the amount
    ''' scaled to w against a maximum. Each branch draws background and border, fills the rectangle
    ''' shrunk by 2 pixels per side, then draws the cell text on top. Cells no branch handles are
    ''' left to the grid's normal drawing.
    ''' </summary>
    Private Sub tabSummen_OwnerDrawCell(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.OwnerDrawCellEventArgs) Handles tabSummen.OwnerDrawCell
        If IsNothing(e.Row) Then Exit Sub
        ' Header row 0 and rows from 13 on get no bar, so the year totals never enter the scale.
        If e.Row > 12 Or e.Row = 0 Then Exit Sub

        If e.Col < 2 Then Exit Sub

        Dim nMax As Integer = 0
        With tabSummen
            Dim nEin As Decimal = .GetData(e.Row, 2)
            Dim nAus As Decimal = .GetData(e.Row, 3)
            ' Expenses are compared by magnitude, so negative amounts still give positive widths.
            nAus = Math.Abs(nAus)
            Dim nSaldo As Decimal = .GetData(e.Row, 4)

            ' With chkProzAusSald checked, each month is scaled on its own: the larger of its
            ' income and its expense magnitude is the full width, and only columns 3 and 4 get
            ' bars.
            If chkProzAusSald.Checked Then
                'Als Maximum Soll oder Haben nehmen
                nMax = Int(nEin)
                If nAus > nEin Then nMax = Int(nAus)
                If e.Col = 3 Then
                    If nAus <> 0 And nMax <> 0 Then
                        ' Zellenrechteck holen
                        Dim r As Rectangle = e.Bounds
                        ' k is nAus times w divided by nMax. For income 2000, expenses -1500 and w
                        ' 167, nMax is 2000 and k = 1500 / (2000 / 167) = 125, drawn light salmon;
                        ' when expenses reach or exceed income, k reaches w and the bar turns
                        ' light coral.
                        Dim k As Integer = CInt((nAus / (nMax / w)))
                        r.Width = k
                        ' zellen hintergrund zeichnen:
                        e.DrawCell(C1.Win.C1FlexGrid.DrawCellFlags.Background Or C1.Win.C1FlexGrid.DrawCellFlags.Border)
                        If k >= w Then
                            r.Inflate(-2, -2)
                            e.Graphics.FillRectangle(Brushes.LightCoral, r)
                        Else
                            r.Inflate(-2, -2)
                            e.Graphics.FillRectangle(Brushes.LightSalmon, r)
                        End If

                        ' Text zeichnen:
                        e.DrawCell(C1.Win.C1FlexGrid.DrawCellFlags.Content)
                    End If
                End If

                If e.Col = 4 Then
                    If nSaldo <> 0 And nMax <> 0 Then
                        ' Zellenrechteck holen
                        Dim r As Rectangle = e.Bounds
                        ' Balance bar on the same month scale; with the numbers above, 500 / (2000
                        ' / 167) gives 42. Here only a bar wider than w is coral, whereas the
                        ' expense bar already turns coral at exactly w.
                        Dim k As Integer = CInt((nSaldo / (nMax / w)))
                        r.Width = k
                        ' zellen hintergrund zeichnen:
                        e.DrawCell(C1.Win.C1FlexGrid.DrawCellFlags.Background Or C1.Win.C1FlexGrid.DrawCellFlags.Border)
                        If k > w Then
                            r.Inflate(-2, -2)
                            e.Graphics.FillRectangle(Brushes.LightCoral, r)
                        Else
                            r.Inflate(-2, -2)
                            e.Graphics.FillRectangle(Brushes.LightSkyBlue, r)
                        End If

                        ' Text zeichnen:
                        e.DrawCell(C1.Win.C1FlexGrid.DrawCellFlags.Content)
                    End If
                End If

            Else 'Bezug Jahresergebnis Einnahmen = 100%
                ' Otherwise each column is scaled against its own largest month, so the biggest
                ' month fills w: column 4 against the largest balance, column 3 against the
                ' largest expense magnitude and column 2 against the largest income. Aggregate
                ' returns a Double that is converted into the Integer nMax.
                nMax = .Aggregate(C1.Win.C1FlexGrid.AggregateEnum.Max, 1, 4, 12, 4)
                If e.Col = 4 Then
                    If nSaldo <> 0 And nMax <> 0 Then
                        ' Zellenrechteck holen
                        Dim r As Rectangle = e.Bounds
                        ' For monthly balances of 400 and 1000 with w 167, the 1000 month is 167
                        ' wide and the 400 month 400 / (1000 / 167) = 66.8, so 67 pixels.
                        Dim k As Integer = CInt((nSaldo / (nMax / w)))
                        r.Width = k
                        ' zellen hintergrund zeichnen:
                        e.DrawCell(C1.Win.C1FlexGrid.DrawCellFlags.Background Or C1.Win.C1FlexGrid.DrawCellFlags.Border)
                        r.Inflate(-2, -2)
                        e.Graphics.FillRectangle(Brushes.LightSkyBlue, r)
                        ' Text zeichnen:
                        e.DrawCell(C1.Win.C1FlexGrid.DrawCellFlags.Content)

                    End If
                End If

                'Größten Ausgaben- oder Seiten- Wert ermitteln
                nMax = .Aggregate(C1.Win.C1FlexGrid.AggregateEnum.Max, 1, 3, 12, 3)
                ' Expenses are negative amounts, so the maximum is zero (a month without
                ' expenses) or below; then the minimum has the largest magnitude. Example:
                ' -300, -800 and 0 give Max 0, then Min -800, so nMax is 800.
                If nMax <= 0 Then
                    nMax = .Aggregate(C1.Win.C1FlexGrid.AggregateEnum.Min, 1, 3, 12, 3)
                End If
                nMax = Math.Abs(nMax)
                If e.Col = 3 Then
                    If nAus <> 0 And nMax <> 0 Then
                        ' Zellenrechteck holen
                        Dim r As Rectangle = e.Bounds
                        nAus = Math.Abs(nAus)
                        Dim k As Integer = CInt((nAus / (nMax / w)))
                        r.Width = k
                        ' zellen hintergrund zeichnen:
                        e.DrawCell(C1.Win.C1FlexGrid.DrawCellFlags.Background Or C1.Win.C1FlexGrid.DrawCellFlags.Border)
                        ' The month whose expense equals the maximum gives k = w and is coral;
                        ' smaller expenses are salmon.
                        If k >= w Then
                            r.Inflate(-2, -2)
                            e.Graphics.FillRectangle(Brushes.LightCoral, r)
                        Else
                            r.Inflate(-2, -2)
                            e.Graphics.FillRectangle(Brushes.LightSalmon, r)
                        End If

                        ' Text zeichnen:
                        e.DrawCell(C1.Win.C1FlexGrid.DrawCellFlags.Content)
                    End If
                End If

                ' Income bars are drawn only in this mode, scaled against the largest monthly
                ' income.
                nMax = .Aggregate(C1.Win.C1FlexGrid.AggregateEnum.Max, 1, 2, 12, 2)
                If e.Col = 2 Then
                    If nEin <> 0 And nMax <> 0 Then
                        ' Zellenrechteck holen
                        Dim r As Rectangle = e.Bounds
                        Dim k As Integer = CInt((nEin / (nMax / w)))
                        r.Width = k
                        ' zellen hintergrund zeichnen:
                        e.DrawCell(C1.Win.C1FlexGrid.DrawCellFlags.Background Or C1.Win.C1FlexGrid.DrawCellFlags.Border)
                        r.Inflate(-2, -2)
                        e.Graphics.FillRectangle(Brushes.LightGreen, r)

                        ' Text zeichnen:
                        e.DrawCell(C1.Win.C1FlexGrid.DrawCellFlags.Content)
                    End If
                End If

            End If
        End With

    End Sub

    ''' <summary>
    ''' Prints the summary with its bars. It hides the row header column and widens columns 2 to 4
    ''' to 280 for the page, then restores all three from the saved width of column 2; elsewhere the
    ''' three columns always get the same width.
    ''' </summary>
    Private Sub btnDruckJahr_Click(sender As System.Object, e As System.EventArgs) Handles btnDruckJahr.Click
        'Drucken Grafik einschließlich Monatsvergleich

        tabSummen.DrawMode = C1.Win.C1FlexGrid.DrawModeEnum.OwnerDraw
        tabSummen.Refresh()
        With tabSummen
            Dim sp2Breit As Integer = .Cols(2).Width
            .Cols(0).Visible = False
            .Cols(2).Width = 280
            .Cols(3).Width = 280
            .Cols(4).Width = 280
            Dim doc As System.Drawing.Printing.PrintDocument = tabSummen.PrintParameters.PrintDocument

            .PrintParameters.HeaderFont = New System.Drawing.Font("Arial", 12, FontStyle.Regular)
            .PrintParameters.FooterFont = New System.Drawing.Font("Arial Narrow", 10, FontStyle.Italic)
            .PrintParameters.PrintPreviewDialog.Width = 800
            .PrintParameters.PrintPreviewDialog.Height = 800
            .PrintParameters.PrintPreviewDialog.PrintPreviewControl.AutoZoom = True
            ' Cancelling this dialog skips printing but still restores the columns below.
            ' Otherwise its printer settings go to the grid's PrintDocument before PrintGrid opens
            ' the preview and print dialogs.
            If PrintDialog1.ShowDialog() <> Windows.Forms.DialogResult.Cancel Then
                'Druckeinrichtung
                'Drucker auswählen falls nicht voreingestelltem
                doc.PrinterSettings = PrintDialog1.PrinterSettings
                With doc.DefaultPageSettings
                    ' Landscape (wie vorgehen):
                    .Landscape = True
                    ' PageSettings margins are in hundredths of an inch, so 180 is 1.8 inches.
                    .Margins.Left = 180
                    .Margins.Top = 180
                    .Margins.Bottom = 180
                End With
                .PrintGrid("Jahr", C1.Win.C1FlexGrid.PrintGridFlags.ShowPreviewDialog _
                  Or C1.Win.C1FlexGrid.PrintGridFlags.ShowPrintDialog, "Einnahmen, Ausgaben und Saldo Konto:  " & GlobalModGiro.aktKonto, _
                   vbTab)
            End If

            .Cols(0).Visible = True
            .Cols(2).Width = sp2Breit
            .Cols(3).Width = sp2Breit
            .Cols(4).Width = sp2Breit
        End With

    End Sub

    ''' <summary>
    ''' Prints plain numbers: Normal draw mode turns the bars off, and colours and borders are set
    ''' to white or none for the page. Afterwards the alternate colour, border, autoresize, row
    ''' header and widths are restored, but DrawMode stays Normal and the fixed-row colour stays
    ''' white. Bars return when a checkbox handler or btnDruckJahr sets OwnerDraw again.
    ''' </summary>
    Private Sub btnDruckOhneGrafik_Click(sender As System.Object, e As System.EventArgs) Handles btnDruckOhneGrafik.Click
        'ohne Grafik
        tabSummen.DrawMode = C1.Win.C1FlexGrid.DrawModeEnum.Normal
        tabSummen.Refresh()
        With tabSummen
            Dim sp2Breit As Integer = .Cols(2).Width
            .Cols(0).Visible = False
            ' AutoResize together with AutoSizeCol fits columns 2 to 4 to their contents plus 50
            ' for the printout.
            .AutoResize = True 'um sp in eigene Breite zu drucken
            .AutoSizeCol(2, 50)
            .AutoSizeCol(3, 50)
            .AutoSizeCol(4, 50)
            .Styles.Alternate.BackColor = Color.White
            .BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
            .Styles.EmptyArea.Border.Style = C1.Win.C1FlexGrid.BorderStyleEnum.None
            .Styles.Fixed.BackColor = Color.White

            Dim doc As System.Drawing.Printing.PrintDocument = tabSummen.PrintParameters.PrintDocument
            .PrintParameters.HeaderFont = New System.Drawing.Font("Arial", 12, FontStyle.Regular)
            .PrintParameters.FooterFont = New System.Drawing.Font("Arial Narrow", 10, FontStyle.Italic)
            .PrintParameters.PrintPreviewDialog.Width = 800
            .PrintParameters.PrintPreviewDialog.Height = 800
            .PrintParameters.PrintPreviewDialog.PrintPreviewControl.AutoZoom = True
            If PrintDialog1.ShowDialog() <> Windows.Forms.DialogResult.Cancel Then
                'Druckeinrichtung
                'Drucker auswählen falls nicht voreingestelltem
                doc.PrinterSettings = PrintDialog1.PrinterSettings
                With doc.DefaultPageSettings
                    ' Landscape (wie vorgehen):
                    .Landscape = True
                    .Margins.Left = 180
                    .Margins.Top = 180
                    .Margins.Bottom = 180
                End With

                .PrintGrid("Jahr", C1.Win.C1FlexGrid.PrintGridFlags.ShowPreviewDialog _
                  Or C1.Win.C1FlexGrid.PrintGridFlags.ShowPrintDialog, "Einnahmen, Ausgaben und Saldo  Konto:  " & GlobalModGiro.aktKonto, vbTab)
            End If

            .Styles.Alternate.BackColor = Color.LightYellow
            .BorderStyle = GlobalModGiro.Border
            .AutoResize = False 'um sp in eigene Breite zu drucken
            .Cols(0).Visible = True
            .Cols(2).Width = sp2Breit
            .Cols(3).Width = sp2Breit
            .Cols(4).Width = sp2Breit
        End With
    End Sub

    ''' <summary>
    ''' Gives the category column a drop-down list; EINNAHMEN and AUSGABEN are the two values the
    ''' summing methods look for, and the other values are not summed in this form.
    ''' </summary>
    Private Sub AuswahlZuordnung()
        With TabGiro
            Dim comboliste As String = "EINNAHMEN|AUSGABEN|BAREINZAHLUNG|BARAUSZAHLUNG|" & _
                                       "PRIVAT|STEUER|SPAREN|DIVERSES"

            .Cols(8).ComboList = comboliste
            .AutoSizeCols(8, 8, 15)
        End With
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Copies the annotation in column 7 into the category column 8 for every row, replacing any
    ''' category set before, then saves the grid to PfadTabelle and sets GlobalModGiro.xSave. If the
    ''' save fails, the error is shown and xSave is not assigned.
    ''' </summary>
    Private Sub btnAnpassen_Click(sender As System.Object, e As System.EventArgs) Handles btnAnpassen.Click
        Dim cmerk As String = ""
        Dim j As Integer
        With TabGiro
            .Redraw = False
            For j = 1 To .Rows.Count - 1
                cmerk = .GetData(j, 7)
                .SetData(j, 8, cmerk)
            Next

            .Redraw = True
            Try
                TabGiro.SaveGrid(GlobalModGiro.PfadTabelle, C1.Win.C1FlexGrid.FileFormatEnum.TextTab, C1.Win.C1FlexGrid.FileFlags.None, System.Text.Encoding.Unicode)
                GlobalModGiro.xSave = True
            Catch ex As Exception
                MessageBox.Show("Fehler bei speichern der Tabelle" & Err.Description)
            End Try
        End With
    End Sub

    ''' <summary>
    ''' Any edit of TabGiro reveals cmdBuchen; the sums are recomputed only when the year or an
    ''' option changes.
    ''' </summary>
    Private Sub TabGiro_AfterEdit(sender As System.Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles TabGiro.AfterEdit
        cmdBuchen.Visible = True
    End Sub

    ''' <summary>
    ''' The two options exclude each other: the other box is cleared, the labels are rewritten and
    ''' the sums recomputed with owner drawing on, so every cell repaints under the scale chosen in
    ''' OwnerDrawCell.
    ''' </summary>
    Private Sub chkProzEinAusSa_MouseClick(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles chkProzEinAusSa.MouseClick
        tabSummen.DrawMode = C1.Win.C1FlexGrid.DrawModeEnum.Normal
        chkProzAusSald.Checked = False
        LadeTabSum()
        tabSummen.DrawMode = C1.Win.C1FlexGrid.DrawModeEnum.OwnerDraw
        SummenEinnahmen()
        SummenAusgaben()
    End Sub

    ''' <summary>
    ''' Mirror of chkProzEinAusSa_MouseClick for the per-month scale.
    ''' </summary>
    Private Sub chkProzAusSald_MouseClick(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles chkProzAusSald.MouseClick
        tabSummen.DrawMode = C1.Win.C1FlexGrid.DrawModeEnum.Normal
        chkProzEinAusSa.Checked = False
        LadeTabSum()
        tabSummen.DrawMode = C1.Win.C1FlexGrid.DrawModeEnum.OwnerDraw
        SummenEinnahmen()
        SummenAusgaben()
    End Sub

    ''' <summary>
    ''' Enables btnAnm and names the selected annotation on it; btnAnm_Click disables it again after
    ''' use.
    ''' </summary>
    Private Sub lstSumAnm_MouseClick(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles lstSumAnm.MouseClick
        btnAnm.Enabled = True
        btnAnm.BackColor = Color.LightGreen
        btnAnm.Text = "Spalte Summen Anmerkung " _
                       & lstSumAnm.SelectedItem & " anzeigen"
    End Sub

    ''' <summary>
    ''' Per month of auswJahr, totals column 4 of every row whose column 7 annotation matches the
    ''' selection, ignoring case. The totals go into column 5, which is shown with the annotation as
    ''' its caption.
    ''' </summary>
    Private Sub btnAnm_Click(sender As System.Object, e As System.EventArgs) Handles btnAnm.Click
        'Jahreswerte addieren
        Dim saldoM, saldoJ As Decimal
        saldoM = 0 : saldoJ = 0
        Dim zDat As Date = Nothing
        Dim cmonth As String = ""
        Dim auswAnm As String = ""
        If lstSumAnm.SelectedItem Is Nothing Then Exit Sub
        auswAnm = lstSumAnm.SelectedItem.ToString.ToUpper

        btnAnm.Enabled = False
        btnAnm.BackColor = Color.WhiteSmoke
        With tabSummen
            .Cols(5).Visible = True 'Sp 5 für Auswahl Anmerkung
            .Cols(5).Caption = auswAnm
            ' Four columns now share the space, so w becomes a quarter minus 10 and the bars in
            ' columns 2 to 4 rescale: 800 pixels give 200 - 10 = 190.
            w = (.Width - (.Cols(1).WidthDisplay + .Cols(0).WidthDisplay))
            w = CInt(w / 4)
            w = w - 10
            .Cols(2).WidthDisplay = w
            .Cols(3).WidthDisplay = w
            .Cols(4).WidthDisplay = w
            .AutoSizeCols(5, 5, 20)
        End With


        With TabGiro
            .Redraw = False
            Dim i, j As Integer
            Dim cYear As String = ""
            For j = 1 To 12
                saldoM = 0
                For i = 1 To .Rows.Count - 1
                    If i >= .Rows.Count Then Exit For
                    If Convert.ToString(.GetData(i, 7)).ToUpper = auswAnm Then
                        zDat = .GetData(i, 2)
                        cmonth = zDat.Month
                        cYear = zDat.Year
                        If cmonth = j And cYear = auswJahr Then
                            saldoM = saldoM + .GetData(i, 4)
                        End If
                    End If
                    ' Written after every row, as in SummenEinnahmen. Column 5 gets no bar because
                    ' OwnerDrawCell handles only columns 2 to 4.
                    tabSummen.SetData(j, 5, saldoM)
                Next

            Next

            .Redraw = True 'draw
            .AutoSizeCols(5, 5, 20)
        End With
    End Sub

    ''' <summary>
    ''' Saves TabGiro in the format LadeTabelle reads. xSave is set only on success, since a failure
    ''' returns before the final assignment.
    ''' </summary>
    Private Sub cmdBuchen_Click(sender As System.Object, e As System.EventArgs) Handles cmdBuchen.Click

        Try
            TabGiro.SaveGrid(GlobalModGiro.PfadTabelle, C1.Win.C1FlexGrid.FileFormatEnum.TextTab, C1.Win.C1FlexGrid.FileFlags.None, System.Text.Encoding.Unicode)
            GlobalModGiro.xSave = True
        Catch ex As Exception
            MessageBox.Show("Fehler bei speichern der Tabelle" & Err.Description)
            Exit Sub
        End Try

        GlobalModGiro.xSave = True
    End Sub

    ''' <summary>
    ''' Warns when no row's category is EINNAHMEN or AUSGABEN; then no monthly sum can be nonzero.
    ''' Loading continues after the message.
    ''' </summary>
    Private Sub PruefeSumEinAus()
        Dim blnEinn, blnAus As Boolean
        Dim i As Integer

        With TabGiro
            .Redraw = False
            For i = 1 To .Rows.Count - 1
                If Convert.ToString(.GetData(i, 8)).ToUpper = "EINNAHMEN" Then
                    blnEinn = True
                End If
                If Convert.ToString(.GetData(i, 8)).ToUpper = "AUSGABEN" Then
                    blnAus = True
                End If
            Next
            .Redraw = True
        End With

        If blnEinn = False And blnAus = False Then

            Dim Hinweis As String
            Hinweis = "In der Spalte [Zuordnung] wurden  weder [EINNAHMEN] noch [AUSGABEN] gefunden!" & vbCrLf
            Hinweis = Hinweis & "In diesem Fenster werden nur Summen aus der Spalte [ZUORDNUNG] angezeigt "
            Hinweis = Hinweis & vbCrLf & "Gehen Sie zurück zum Register [Übersicht] und ordnen Sie den Buchungen " & _
                     "in der Spalte [Zuordnung]  EINNAHMEN und AUSGABEN zu"
            MessageBox.Show(Hinweis, "Summen Filter Zuordnung", MessageBoxButtons.OK)
        End If
    End Sub

    ''' <summary>
    ''' A text of other than four characters, for instance while typing, is ignored. Otherwise the
    ''' sums, the category list and the option enablement are redone for the new year, as in the
    ''' load handler.
    ''' </summary>
    Private Sub cboJahr_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cboJahr.SelectedIndexChanged
        auswJahr = cboJahr.Text
        If auswJahr.Length <> 4 Then Exit Sub
        SummenEinnahmen()
        SummenAusgaben()
        AuswahlZuordnung()
        With tabSummen
            Dim pruef As Integer = 0
            For i = 1 To 12
                If pruef > 2 Then Exit For
                If .GetData(i, 2) <> 0 Then pruef = pruef + 1
            Next
            If pruef > 1 Then
                chkProzEinAusSa.Enabled = True
                chkProzAusSald.Enabled = True
            Else
                chkProzEinAusSa.Enabled = False
                chkProzAusSald.Enabled = False
            End If
        End With

    End Sub
End Class
