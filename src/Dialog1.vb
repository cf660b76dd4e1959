''' <summary>
''' Collects a month and two annotation filters into the variables FiMo, FiMonat, FiAnm and FiAnm2,
''' which are declared outside this class and set by each combo selection change. On load,
''' cboAnmerkung is filled from CboAnm.txt under PfadKonten, its duplicates are removed, and
''' cboAnmerkung2 gets the same items. OK checks the month and the first annotation before returning
''' DialogResult.OK, and Cancel returns DialogResult.Cancel.
''' </summary>
Public Class Dialog1

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' FiMo stays -1 until a month is picked. Yes keeps the dialog open for picking, while No
        ' or Cancel accepts without a month.
        If FiMo = -1 Then
            If MessageBox.Show("Sie haben keinen Monat ausgewählt !" & vbNewLine & "Wollen Sie jetzt einen Monat auswählen ?", "Filter Monat", _
                MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.Yes Then Exit Sub
        End If
        ' The text "Filter Monat" also counts as no annotation. Yes clears FiAnm and keeps the
        ' dialog open.
        If FiAnm = "" Or FiAnm = "Filter Monat" Then
            If MessageBox.Show("Sie haben keinen Filter Anmerkung ausgewählt !" & vbNewLine & "Wollen Sie jetzt einen Filter Anmerkung auswählen ?", "Filter Anmerkung", _
            MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.Yes Then FiAnm = "" : Exit Sub
        End If
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub cboMonat_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMonat.SelectedIndexChanged
        FiMo = cboMonat.SelectedIndex
        FiMonat = cboMonat.Text
    End Sub

    Private Sub cboAnmerkung_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboAnmerkung.SelectedIndexChanged
        FiAnm = cboAnmerkung.Text
    End Sub
    Private Sub cboAnmerkung2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboAnmerkung2.SelectedIndexChanged
        FiAnm2 = cboAnmerkung2.Text
    End Sub
    Private Sub Dialog1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Anmerkungen aus Datei einlesen und cboAnmerkung2 vom cboAnmerkung füllen
        Dim file_handle, i As Integer
        Dim FileOhneUmlaute As String = PfadKonten & "CboAnm.txt"
        Dim s As String = ""
        If FileOhneUmlaute = "" Then Exit Sub
        With cboAnmerkung
            If My.Computer.FileSystem.FileExists(FileOhneUmlaute) Then
                Try
                    .Items.Clear()
                    file_handle = FreeFile()               ' Datei öffnen
                    FileOpen(file_handle, FileOhneUmlaute, OpenMode.Input)
                    Do Until EOF(file_handle)
                        ' Input reads comma- or line-delimited fields, so each field becomes its
                        ' own item.
                        Input(file_handle, s)
                        .Items.Add(s)
                    Loop
                    FileClose(file_handle)
                Catch ex As Exception
                    ' Closes the handle on failure too, and items read before the error stay in
                    ' the list.
                    FileClose(file_handle)
                    MessageBox.Show("Fehler beim Lesen der Liste Anmerkungen " & FileOhneUmlaute & "  " & vbNewLine & "" & ex.Message)
                End Try
            End If
        End With
        'Anmerkungen vom DropDownMenu in Combo Anmerkung Filter
        With cboAnmerkung.Items
            ' With no items, a has length zero and the loop does nothing. Items A, B, A become A,
            ' B, keeping first occurrences in order.
            Dim a(.Count - 1) As String
            .CopyTo(a, 0)
            .Clear()
            For i = 0 To a.Length - 1
                If Not .Contains(a(i)) Then .Add(a(i))
            Next
        End With
        'cboAnmerkung2 vom cboAnmerkung füllen
        cboAnmerkung2.Items.Clear()
        ' The copy runs after deduplication, so both lists hold identical items.
        For i = 0 To cboAnmerkung.Items.Count - 1
            cboAnmerkung2.Items.Add(cboAnmerkung.Items(i))
        Next i
    End Sub
End Class
