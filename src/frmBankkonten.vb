Public Class frmBankkonten
    '
    'Hauptfenster: Liste der Anmerkungen und Aufruf der Dialoge und Fenster
    '
    Private Sub frmBankkonten_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If aktKonto <> "" Then Me.Text = "Bankkonten - " & aktKonto
        LadeAnmerkungen()
    End Sub

    ''' <summary>
    ''' Füllt cboEditAnm aus PfadKonten &amp; "CboAnm.txt", je Komma- oder zeilengetrenntes Feld ein Eintrag.
    ''' </summary>
    Private Sub LadeAnmerkungen()
        Dim file_handle As Integer
        Dim FileOhneUmlaute As String = PfadKonten & "CboAnm.txt"
        Dim s As String = ""
        cboEditAnm.Items.Clear()
        If Not My.Computer.FileSystem.FileExists(FileOhneUmlaute) Then Exit Sub
        Try
            file_handle = FreeFile()
            FileOpen(file_handle, FileOhneUmlaute, OpenMode.Input)
            Do Until EOF(file_handle)
                Input(file_handle, s)
                If Not cboEditAnm.Items.Contains(s) Then cboEditAnm.Items.Add(s)
            Loop
            FileClose(file_handle)
        Catch ex As Exception
            FileClose(file_handle)
            MessageBox.Show("Fehler beim Lesen der Liste Anmerkungen " & FileOhneUmlaute & "  " & vbNewLine & ex.Message)
        End Try
    End Sub

    Private Sub btnFilterAnm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFilterAnm.Click
        Using dlg As New Dialog1
            If dlg.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                lblStatus.Text = "Filter Monat: " & FiMonat & "   Anmerkung: " & FiAnm & " / " & FiAnm2
            End If
        End Using
    End Sub

    Private Sub btnFilterZuordnung_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFilterZuordnung.Click
        Using dlg As New frmDialog2
            If dlg.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                lblStatus.Text = "Filter Monat: " & FiMonat
                If AuswMo2 > 0 Then lblStatus.Text = lblStatus.Text & " bis " & MonthName(AuswMo2)
                lblStatus.Text = lblStatus.Text & "   Zuordnung: " & FiAnm & " / " & FiAnm2
            End If
        End Using
    End Sub

    Private Sub btnDrucktext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDrucktext.Click
        Using dlg As New frmDrucktext
            If dlg.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                lblStatus.Text = "Drucktext: " & DrckTxt
            End If
        End Using
    End Sub

    Private Sub btnCsv_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCsv.Click
        If OpenFileDialog1.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then Exit Sub
        PfadCsvFile = OpenFileDialog1.FileName
        oFormImp = Me
        Using frm As New frmShowCsv
            frm.ShowDialog(Me)
        End Using
    End Sub

    Private Sub btnSummen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSummen.Click
        Using frm As New frmSummen
            frm.ShowDialog(Me)
        End Using
    End Sub
End Class
