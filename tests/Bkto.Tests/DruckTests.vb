Imports System.Drawing.Printing
Imports System.Runtime.InteropServices

Public Class DruckTests
    ''' <summary>
    ''' Bar colours expected on the page with the chart; LightCoral may be missing.
    ''' </summary>
    Private Shared ReadOnly Balken As Color() = {Color.LightGreen, Color.LightSalmon, Color.LightCoral, Color.LightSkyBlue}

    ''' <summary>The colours of the first page of the preview's document, rendered by a preview print controller.</summary>
    Private Shared Function Seite(d As PrintPreviewDialog, ByRef kopfDunkel As Boolean) As HashSet(Of Color)
        ' A PreviewPrintController is swapped in so Print renders the pages into images instead of
        ' sending them to a printer. The previous controller is put back afterwards.
        Dim doc = d.Document, bisher = doc.PrintController, steuerung As New PreviewPrintController
        doc.PrintController = steuerung
        doc.Print()
        doc.PrintController = bisher
        Dim bild = New Bitmap(steuerung.GetPreviewPageInfo()(0).Image)
        ' Locking as 32bpp ARGB makes each Integer one pixel's ARGB value, so Color.FromArgb can
        ' read it back.
        Dim daten = bild.LockBits(New Rectangle(Point.Empty, bild.Size), Imaging.ImageLockMode.ReadOnly, Imaging.PixelFormat.Format32bppArgb)
        Dim punkte(bild.Width * bild.Height - 1) As Integer
        Marshal.Copy(daten.Scan0, punkte, 0, punkte.Length)
        bild.UnlockBits(daten)
        ' The header line lies at the top margin (180 of 1/100 inch, as the form sets it).
        kopfDunkel = Enumerable.Range(185 * bild.Width, 15 * bild.Width).Any(Function(i) Color.FromArgb(punkte(i)).GetBrightness() < 0.3)
        ' kopfDunkel above scans pixel rows 185 to 199 (start 185*Width, 15*Width pixels) for any
        ' pixel darker than 0.3. The returned set holds each distinct colour once.
        Return New HashSet(Of Color)(punkte.Distinct().Select(Function(p) Color.FromArgb(p)))
    End Function

    Private Shared Function Konto() As String
        ' Jahr is set to the current year so the bookings of January and February fall in the year
        ' shown.
        Jahr = CStr(Now.Year)
        Return SchreibeTabelle(NeuerOrdner(),
            {"15.01." & Jahr, "2500,00", "Gehalt", "EINNAHMEN"}, {"20.01." & Jahr, "-800,00", "Miete", "AUSGABEN"},
            {"03.02." & Jahr, "1500,00", "Gehalt", "EINNAHMEN"}, {"10.02." & Jahr, "-1200,50", "Strom", "AUSGABEN"})
    End Function

    <Fact>
    Public Sub DruckenMitGrafik()
        Dim farben As HashSet(Of Color) = Nothing, kopf = False, danach = ""
        Ablauf.Programm(Konto(),
            Ablauf.Bei(Of frmBankkonten)(Sub(f) f.btnSummen.PerformClick()),
            Ablauf.Bei(Of frmSummen)(Sub(f)
                                         Ablauf.Klicke(f.chkProzEinAusSa)
                                         ' Column widths of the sums grid after the click,
                                         ' compared with those after printing.
                                         danach = f.tabSummen.Cols(2).Width & " " & f.tabSummen.Cols(4).Width
                                         f.btnDruckJahr.PerformClick()
                                     End Sub),
            Ablauf.Drucker("OK"),
            Ablauf.Drucker("OK"),
            Ablauf.Bei(Of PrintPreviewDialog)(Sub(d)
                                                  farben = Seite(d, kopf)
                                                  d.Close()
                                              End Sub),
            Ablauf.Bei(Of frmSummen)(Sub(f)
                                         danach = danach & " / " & f.tabSummen.Cols(2).Width & " " & f.tabSummen.Cols(4).Width & " " & f.tabSummen.Cols(0).Visible
                                         f.Close()
                                     End Sub),
            Ablauf.Schliesse(Of frmBankkonten)())
        Assert.True(kopf)
        ' Color.FromArgb(b.ToArgb()) drops the colour's name, since a named colour is not equal to
        ' an ARGB colour of the same value.
        Assert.All(Balken, Sub(b) Assert.True(farben.Contains(Color.FromArgb(b.ToArgb())) OrElse b = Color.LightCoral, b.Name))
        ' Printing must leave the widths of columns 2 and 4 as they were, and column 0 visible.
        Assert.Equal(danach.Split("/"c)(0).Trim() & " True", danach.Split("/"c)(1).Trim())
    End Sub

    <Fact>
    Public Sub DruckenOhneGrafikUndAbbrechen()
        Dim farben As HashSet(Of Color) = Nothing, kopf = False, vorschau = 0
        Ablauf.Programm(Konto(),
            Ablauf.Bei(Of frmBankkonten)(Sub(f) f.btnSummen.PerformClick()),
            Ablauf.Bei(Of frmSummen)(Sub(f) f.btnDruckOhneGrafik.PerformClick()),
            Ablauf.Drucker("Cancel"),
            Ablauf.Bei(Of frmSummen)(Sub(f) f.btnDruckOhneGrafik.PerformClick()),
            Ablauf.Drucker("OK"),
            Ablauf.Drucker("OK"),
            Ablauf.Bei(Of PrintPreviewDialog)(Sub(d)
                                                  ' The first print dialog is cancelled and opens no
                                                  ' preview, so exactly one preview is counted.
                                                  vorschau += 1
                                                  farben = Seite(d, kopf)
                                                  d.Close()
                                              End Sub),
            Ablauf.Schliesse(Of frmSummen)(),
            Ablauf.Schliesse(Of frmBankkonten)())
        Assert.Equal(1, vorschau)
        Assert.True(kopf)
        ' Compared by ToArgb for the same reason as above: without the chart, no bar colour and no
        ' LightYellow may appear.
        Assert.DoesNotContain(farben, Function(c) Balken.Concat({Color.LightYellow}).Any(Function(b) b.ToArgb() = c.ToArgb()))
    End Sub
End Class
