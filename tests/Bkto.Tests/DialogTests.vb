''' <summary>
''' Tests the filter and print-text dialogs, opened from the main window's buttons or directly with
''' ShowDialog. It checks the shared values they leave (FiMo, AuswMo2, DrckTxt) and the status line
''' the main window shows afterwards. Each test starts with NeuerOrdner, so those values begin reset
''' and CboAnm.txt holds the same three lines. The direct tests also follow the questions asked on
''' OK and the saving and loading of the header text.
''' </summary>
Public Class DialogTests
    Private Shared Function Eintraege(c As ComboBox) As String()
        Return c.Items.Cast(Of Object).Select(Function(x) x.ToString()).ToArray()
    End Function

    <Fact>
    Public Sub FilterMonatAnmerkungAusHauptfenster()
        Dim tabelle = SchreibeTabelle(NeuerOrdner())
        Dim listen As New List(Of String()), status = ""
        Ablauf.Programm(tabelle,
            Ablauf.Bei(Of frmBankkonten)(Sub(f) f.btnFilterAnm.PerformClick()),
            Ablauf.Bei(Of Dialog1)(Sub(d)
                                       ' CboAnm.txt holds "Miete, Strom", "Gehalt" and "Strom".
                                       ' Both lists must become Gehalt, Miete, Strom: the comma
                                       ' line split, the second Strom dropped, the entries sorted.
                                       listen.Add(Eintraege(d.cboAnmerkung)) : listen.Add(Eintraege(d.cboAnmerkung2))
                                       ' Month indexes count from 0, so 2 gives FiMo 2 and "März"
                                       ' in the status.
                                       d.cboMonat.SelectedIndex = 2
                                       d.cboAnmerkung.SelectedItem = "Miete"
                                       d.cboAnmerkung2.SelectedItem = "Strom"
                                       d.OK_Button.PerformClick()
                                   End Sub),
            Ablauf.Bei(Of frmBankkonten)(Sub(f) status = f.lblStatus.Text),
            Ablauf.Schliesse(Of frmBankkonten)())
        Assert.Equal({"Gehalt", "Miete", "Strom"}, listen(0))
        Assert.Equal(listen(0), listen(1))
        Assert.Equal(2, FiMo)
        Assert.Equal("Filter Monat: März   Anmerkung: Miete / Strom", status)
    End Sub

    <Fact>
    Public Sub FilterMonatZuordnungAusHauptfenster()
        Dim tabelle = SchreibeTabelle(NeuerOrdner())
        Dim sichtbar = False, status = ""
        Ablauf.Programm(tabelle,
            Ablauf.Bei(Of frmBankkonten)(Sub(f) f.btnFilterZuordnung.PerformClick()),
            Ablauf.Bei(Of frmDialog2)(Sub(d)
                                          ' Index 3 is April. Klicke raises the mouse events of a
                                          ' real click rather than setting Checked, and that click
                                          ' must show cboBis and lblVon.
                                          d.cboMonat.SelectedIndex = 3
                                          Ablauf.Klicke(d.CheckBox1)
                                          sichtbar = d.cboBis.Visible AndAlso d.lblVon.Visible
                                          ' End index 5 is Juni, and AuswMo2 is expected as 6, one
                                          ' more than the index.
                                          d.cboBis.SelectedIndex = 5
                                          d.cboZuordnung.SelectedItem = "AUSGABEN"
                                          d.cboZuordnung2.SelectedItem = "STEUER"
                                          d.OK_Button.PerformClick()
                                      End Sub),
            Ablauf.Bei(Of frmBankkonten)(Sub(f) status = f.lblStatus.Text),
            Ablauf.Schliesse(Of frmBankkonten)())
        Assert.True(sichtbar)
        Assert.Equal(6, AuswMo2)
        Assert.Equal("Filter Monat: April bis Juni   Zuordnung: AUSGABEN / STEUER", status)
    End Sub

    <Fact>
    Public Sub DrucktextAusHauptfenster()
        Dim tabelle = SchreibeTabelle(NeuerOrdner())
        Dim status = ""
        Ablauf.Programm(tabelle,
            Ablauf.Bei(Of frmBankkonten)(Sub(f) f.btnDrucktext.PerformClick()),
            Ablauf.Bei(Of frmDrucktext)(Sub(d)
                                            d.txtDruckText.Text = "Max Muster"
                                            d.txtIdNr.Text = "12345"
                                            d.txtStNr.Text = "99/888"
                                            ' Each button appends its number to the text with its
                                            ' label, giving "Max Muster   IdNr.: 12345   StNr.:
                                            ' 99/888".
                                            d.btnIdNr.PerformClick()
                                            d.btnStNr.PerformClick()
                                            d.OK_Button.PerformClick()
                                        End Sub),
            Ablauf.Bei(Of frmBankkonten)(Sub(f) status = f.lblStatus.Text),
            Ablauf.Schliesse(Of frmBankkonten)())
        Assert.Equal("Max Muster   IdNr.: 12345   StNr.: 99/888", DrckTxt)
        Assert.Equal("Drucktext: " & DrckTxt, status)
    End Sub

    <Fact>
    Public Sub OkOhneMonatOderAnmerkungFragtNach()
        NeuerOrdner()
        Dim offen As New List(Of Boolean)
        Dim ergebnis As DialogResult
        Dim dlg As New Dialog1
        ' dlg is built outside the lambda so the DialogResult can be read after Starte returns.
        Dim meldungen = Ablauf.Starte(Sub() ergebnis = dlg.ShowDialog(),
            Ablauf.Bei(Of Dialog1)(Sub(d) d.OK_Button.PerformClick()),
            Ablauf.Antwort("keinen Monat", "Yes"),
            Ablauf.Bei(Of Dialog1)(Sub(d)
                                       offen.Add(d.Visible)
                                       d.cboMonat.SelectedIndex = 0
                                       d.OK_Button.PerformClick()
                                   End Sub),
            Ablauf.Antwort("keinen Filter Anmerkung", "Yes"),
            Ablauf.Bei(Of Dialog1)(Sub(d)
                                       offen.Add(d.Visible)
                                       ' cboMonat still shows the first month. Putting FiMo back
                                       ' to -1 brings the month question again, as the queued
                                       ' steps expect, so the check goes by FiMo.
                                       FiMo = -1
                                       d.OK_Button.PerformClick()
                                   End Sub),
            Ablauf.Antwort("keinen Monat", "No"),
            Ablauf.Antwort("keinen Filter Anmerkung", "No"))
        Assert.Equal({True, True}, offen)
        Assert.Equal(DialogResult.OK, ergebnis)
        ' Four boxes in all: two answered Yes and two answered No.
        Assert.Equal(4, meldungen.Count)

        dlg = New Dialog1
        ' Cancel closes the dialog with Cancel and asks nothing.
        Ablauf.Starte(Sub() ergebnis = dlg.ShowDialog(), Ablauf.Bei(Of Dialog1)(Sub(d) d.Cancel_Button.PerformClick()))
        Assert.Equal(DialogResult.Cancel, ergebnis)
    End Sub

    <Fact>
    Public Sub EndmonatVorStartmonatWirdAbgewiesen()
        NeuerOrdner()
        Dim ergebnis As DialogResult
        Dim dlg As New frmDialog2
        Dim meldungen = Ablauf.Starte(Sub() ergebnis = dlg.ShowDialog(),
            Ablauf.Bei(Of frmDialog2)(Sub(d)
                                          d.cboMonat.SelectedIndex = 3
                                          ' A category is chosen so that OK raises no question;
                                          ' only the end-month box is recorded.
                                          d.cboZuordnung.SelectedItem = "PRIVAT"
                                          Ablauf.Klicke(d.CheckBox1)
                                          ' An end month before the start month is refused as soon
                                          ' as it is chosen, before OK is pressed.
                                          d.cboBis.SelectedIndex = 2
                                      End Sub),
            Ablauf.Antwort("muß größer", "OK"),
            Ablauf.Bei(Of frmDialog2)(Sub(d)
                                          ' The second click turns the range off again, so OK
                                          ' succeeds and AuswMo2 stays 0.
                                          Ablauf.Klicke(d.CheckBox1)
                                          d.OK_Button.PerformClick()
                                      End Sub))
        Assert.Equal(1, meldungen.Count)
        Assert.Equal(DialogResult.OK, ergebnis)
        Assert.Equal(0, AuswMo2)
    End Sub

    <Fact>
    Public Sub KopfZeileGespeichertUndGeladen()
        Dim ordner = NeuerOrdner()
        ' PfadUser gets a trailing separator; Button1 saves the three fields there and Button2
        ' loads them back.
        PfadUser = ordner & Path.DirectorySeparatorChar
        Dim geladen As String() = Nothing, freigegeben = False
        Ablauf.Starte(Sub() Call New frmDrucktext().ShowDialog(),
            Ablauf.Bei(Of frmDrucktext)(Sub(d)
                                            d.txtDruckText.Text = "Kopf, mit Komma"
                                            d.txtStNr.Text = "11/222"
                                            d.txtIdNr.Text = "333"
                                            d.Button1.PerformClick()
                                            d.Cancel_Button.PerformClick()
                                        End Sub))
        ' Saving and then cancelling does not set DrckTxt.
        Assert.Equal("", DrckTxt)
        Ablauf.Starte(Sub() Call New frmDrucktext().ShowDialog(),
            Ablauf.Bei(Of frmDrucktext)(Sub(d)
                                            freigegeben = d.Button2.Enabled
                                            d.Button2.PerformClick()
                                            geladen = {d.txtDruckText.Text, d.txtStNr.Text, d.txtIdNr.Text}
                                            d.Cancel_Button.PerformClick()
                                        End Sub))
        Assert.True(freigegeben)
        ' The comma inside the text comes back intact; it is not taken as a separator.
        Assert.Equal({"Kopf, mit Komma", "11/222", "333"}, geladen)
    End Sub
End Class
