Public Class frmShowCsv
   '
   'In erster Linie Tabelle zum anzeigen editieren und speichern einer importierten CSV-Datei
   '
   '=====================================================================================================================
   '       Ereignisse des Formulars / Steuerelements
   '=====================================================================================================================
   Private Sub frmShowCsv_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
      ' The window takes the size and position of oFormImp.
      Me.Width = oFormImp.Width
      Me.Height = oFormImp.Height
      Me.Top = oFormImp.Top
      Me.Left = oFormImp.Left

      '------------------
      TabelleEinrichten()
      '------------------

      '----------------------------
      'csv-Datei in Tabelle laden
      Dim strClipSeparators As String = ""
      strClipSeparators = TabImport.ClipSeparators
      ' Columns are split at ";" and rows at CR. The previous separators are put back after
      ' loading so that other grid clipboard actions keep the default behaviour.
      TabImport.ClipSeparators = ";" + vbCr ' Steuerzeichen ersetzen
      '------------------------------------------------------------------------------------------------------
      TabImport.LoadGrid(PfadCsvFile, C1.Win.C1FlexGrid.FileFormatEnum.TextCustom, CType(48, C1.Win.C1FlexGrid.FileFlags), System.Text.Encoding.Default)  ' Win1252 Encoding
      '------------------------------------------------------------------------------------------------------
      TabImport.ClipSeparators = strClipSeparators
      '----------------------------

      TabImport.AutoSizeCols(1, TabImport.Cols.Count - 1, 15) '  Col Auto - Resize
      ' Column 0 is the fixed row header column, so it gets a narrow width instead of being
      ' auto-sized.
      TabImport.Cols(0).Width = 20

      Button2.Enabled = True
      Button2.BackColor = Color.LightGreen
      Label1.Text = "Benutzen Sie den Button [Ungültige Zeilen suchen] oder markieren Sie ungültige Zeilen" _
                  + " von Hand und beutzen anschließend den Button [Ausgewählte Zeilen &löschen]"

      Label1.Text = Label1.Text + vbNewLine + "Die oberste Zeile sollte die Feldnamen enthalten." _
                  + " Darunter die Zeilen mit den Daten. Es dürfen keine Leerzeilen vorhanden sein."

   End Sub
   '
   '=====================================================================================================================
   '       Benutzerdefinierte Prozeduren / Funktionen
   '=====================================================================================================================
   '
   Private Sub TabelleEinrichten()
      With Me.TabImport
         .ExtendLastCol = True      ' erweitert die letzte Spalte
         .ScrollBars = ScrollBars.Both
         ' Row deletion by key is switched off, which overrides the designer setting. Rows are
         ' removed only through Button1 after confirmation.
         .AllowDelete = False    ' es darf keine Zeile gelöscht werden, da leer
         .HighLight = C1.Win.C1FlexGrid.HighLightEnum.Always
         ' es kann eine ganze Zeile (evt.auch mehrere bei pressener Maustaste) markiert werden
         .SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.ListBox
         .FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.Light
         .BorderStyle = Border
         .Styles.Normal.Border.Style = Linien
         ' Only the field-name row is left until LoadGrid fills the grid.
         .Rows.Count = 1
         .AutoSizeCols(0, .Cols.Count - 1, 15)
      End With
   End Sub
   '
   '=====================================================================================================================
   '       Steuerelement - Ereignisse
   '=====================================================================================================================
   '
   Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
      Me.Close()
   End Sub
   '
   Private Sub TabImport_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TabImport.MouseClick
      Dim Zeile As Integer

      ' In ListBox selection mode a click marks the whole current row.
      Zeile = TabImport.Row
      TabImport.Rows(Zeile).Selected = True
   End Sub  '

   Private Sub TabImport_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TabImport.MouseUp
      ' The delete button is enabled only while at least one row is selected.
      If TabImport.Rows.Selected.Count > 0 Then
         Button1.Enabled = True
         Button1.BackColor = Color.LightGreen
      Else
         Button1.Enabled = False
      End If
   End Sub

   Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
      Dim PfadCsvFile As String = GlobalModGiro.PfadCsvFile

      '----------------------------
      'csv-Datei von Tabelle speichern
      Try ' mit ausgewählter Codepage eine Datei sichern 
         TabImport.ClipSeparators = ";" + vbCr    ' Steuerzeichen ersetzen

         TabImport.SaveGrid(PfadCsvFile, C1.Win.C1FlexGrid.FileFormatEnum.TextCustom, C1.Win.C1FlexGrid.FileFlags.None, System.Text.Encoding.Unicode) ' Unicode UTF-16

      Catch ex As Exception
         MessageBox.Show("Fehler bei speichern der Tabelle" & Err.Description)
      End Try
   End Sub

   Private Function CSV_FileSave() As Boolean
      Dim PfadCsvFile As String = GlobalModGiro.PfadCsvFile

      '----------------------------
      'csv-Datei von Tabelle speichern
      Try ' mit ausgewählter Codepage eine Datei sichern 
         TabImport.ClipSeparators = ";" + vbCr     ' Steuerzeichen ersetzen
         TabImport.SaveGrid(PfadCsvFile, C1.Win.C1FlexGrid.FileFormatEnum.TextCustom, C1.Win.C1FlexGrid.FileFlags.None, System.Text.Encoding.Unicode) ' Unicode UTF-16
         Return True
      Catch ex As Exception
         MessageBox.Show("Fehler bei speichern der Tabelle" & Err.Description)
         Return False
      End Try
   End Function

   Private Sub cmdUebernehmen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUebernehmen.Click
      ' The file is saved before closing so that the import goes on with the cleaned rows.
      If CSV_FileSave() Then Close()
   End Sub

   Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
      Dim Zeile As C1.Win.C1FlexGrid.Row

      ' Row 0 alone means no data rows are loaded.
      If TabImport.Rows.Count < 2 Then ' Keine Zeile ist vorhanden
         Exit Sub
      End If

      If TabImport.Rows.Selected.Count = 0 Then ' KeineZeile selektiert
         Exit Sub
      End If

      If MessageBox.Show("Sollen die ausgewählten Zeilen wirklich gelöscht werden?", "Löschen Zeilen", _
          MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then

         For Each Zeile In TabImport.Rows.Selected
            ' Row 0 holds the field names and is never removed, even when it is selected.
            If Zeile.Index > 0 Then
               TabImport.Rows.Remove(Zeile)
            End If
         Next Zeile
         ' Deleting only changes the grid. The file on disk changes only through cmdSave or
         ' cmdUebernehmen, so those are enabled here and the search is locked.
         Button1.Enabled = False
         Button1.BackColor = Color.WhiteSmoke
         cmdSave.Visible = True
         cmdUebernehmen.Enabled = True
         cmdUebernehmen.BackColor = Color.LightGreen
         Button2.Enabled = False
         Button2.BackColor = Color.WhiteSmoke
         cmdSave.Enabled = True
         cmdSave.BackColor = Color.PaleGoldenrod
         MessageBox.Show("Klicken Sie jetzt auf den Button  [Änderungen übernehmen]", "CSV-Datei anpassen", MessageBoxButtons.OK, MessageBoxIcon.Information)
         cmdUebernehmen.Focus()
      End If
   End Sub

   Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
      With TabImport
         Dim i As Integer : i = 0    ' gefundene Zeile mit Integer-Tabelleneinträge 
         Dim c As Integer : c = 0    ' Anzahl Zellen in der Zeile, welche keinen Integer enthalten
         Dim x As Integer : x = 0    ' Anzahl Zellen in der Zeile, welche leer sind
         Dim Zeile As Integer        ' gültige Zeile mit Zahlen in der Tabelle
         Dim flgStrGefund As Boolean = False
         Dim flgZahlGefund As Boolean = False
         Dim flgEndeGefund As Boolean = False
         ' falls kein gesuchter Content in Zellen von gefundener Zeile enthalten ist,
         ' werden alle Zellen ( bis inkl. Feldnamenszeile) markiert, um diese Zeilen(n) evt. manuell zu löschen

         If .Cols.Count < 5 Then ' keine Felder mehr
            MessageBox.Show("Keine gültigen Daten gefunden!", "CSV-Datei überprüfen", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
         End If

         ' löschen Markierungen aller Zeilen
         For i = 0 To .Rows.Count - 1
            TabImport.Rows(i).Selected = False
         Next i

         ' alle Namenszeilen markieren, bis keine Datenzeile mit reinem Text in allen Zellen gefunden wird 
         ' bis erste valide Zeile welche Zahl enthält; Beginn bei Zeile 1
         For Zeile = 1 To .Rows.Count - 1  ' erste Zeile (Nullbased) enthält die Feldnamen
            flgStrGefund = False
            c = 0
            ' alle Zellen der Zeile checken, ob sie keine Daten oder Text enthalten = Tabelleninhalt umreissen
            For i = 1 To .Cols.Count - 1
               ' A cell holding Nothing compares equal to "" here, so it counts as empty. A row is
               ' a data row only when every cell from column 1 on is filled.
               If TabImport.GetData(Zeile, i) <> "" Then ' was enthalten
                  c = c + 1
               Else  ' Zeile leer aussortieren 
                  flgStrGefund = True
               End If
            Next i

            ' alle Zeilen mit Text vor Start des verzeichnis  markieren
            If c = .Cols.Count - 1 Then
               x = Zeile ' rausgesuchte Zeile
               flgEndeGefund = True
               Exit For ' es wurde eine gültige Zeile gefunden, dadrüber alle markieren
            ElseIf flgStrGefund = True And flgEndeGefund = False Then
               TabImport.Rows(Zeile).Selected = True
            End If
         Next Zeile

         ' alle Zellen mit kompletten Zahlen aber inkl. Leerfelder checken = Tabelleninhalt umreissen
         ' es werden alle nachfolgenden Zeilen ab gefundener Datenzeile mit Zahl markiert und somit für Löschen vorgesehen
         flgEndeGefund = False
         ' The search for the end starts one row below the first full data row.
         x = x + 1  ' beim finden der letzten und den markieren aller nachfolgenden 1. Zeile
         For Zeile = x To .Rows.Count - 1
            c = 0
            For i = 1 To .Cols.Count - 1
               If IsDate(TabImport.GetData(Zeile, i)) Then
                  flgZahlGefund = True
               End If
               If TabImport.GetData(Zeile, i) = "" Then   ' Zelle leer
                  c = c + 1
               End If
            Next
            ' alle Zeilen mit Zahlen sowie leeren Zellen nach Start des Verzeichnisses markieren
            If c = .Cols.Count - 1 Then
               flgEndeGefund = True ' Zeile ist leer
               x = Zeile   ' rausgesuchte Zeile, nach der alle weiteren markiert werden
               Exit For  ' alle bis letzte Zeile markieren
            End If
         Next Zeile

         'alle Zeilen bis zum Ende markieren & Button 2 aktivieren
         If Not flgEndeGefund Then x = .Rows.Count ' keine Leerzeile nach den Daten: nichts markieren
         For Zeile = x To (.Rows.Count - 1)
            TabImport.Rows(Zeile).Selected = True
         Next Zeile

         ' After a hit the search is disabled and delete is offered, so the user checks the marks
         ' first.
         If TabImport.Rows.Selected.Count > 0 Then
            Button1.Enabled = True
            Button1.BackColor = Color.LightGreen
            Button2.Enabled = False
            Button2.BackColor = Color.WhiteSmoke
            MessageBox.Show("Überprüfen Sie die markierten Zeilen und klicken Sie anschließend auf den Button " _
                            + " [Ausgewählte Zeilen löschen]", "Löschen Zeilen", _
                            MessageBoxButtons.OK, MessageBoxIcon.Information)
            Button1.Focus()
         End If
      End With
   End Sub
End Class
