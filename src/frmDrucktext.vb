''' <summary>
''' Collects a print text from the user and passes it on through DrckTxt. DrckTxt is set to the box
''' contents on OK and to an empty string on Cancel. The text and two number fields can be saved to
''' KopfZeile.dat under PfadUser as three quoted, comma-separated fields written by WriteLine, then
''' read back with Input in the same order. Two buttons append a labelled number field to the print
''' text. Loading is enabled only if the file exists when the form opens.
''' </summary>
Public Class frmDrucktext

    ''' <summary>
    ''' OK reads the box again, so DrckTxt gets the final text even though the key handlers run
    ''' before the latest keystroke changes the box.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        DrckTxt = txtDruckText.Text
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        DrckTxt = ""
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub txtDruckText_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDruckText.KeyDown

        DrckTxt = txtDruckText.Text

    End Sub

    Private Sub txtDruckText_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDruckText.KeyPress

        DrckTxt = txtDruckText.Text

    End Sub

    Private Sub frmDrucktext_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' DrckTxt starts empty on every open. Button2 keeps its designer state unless the file
        ' exists, and a failed existence check is ignored.
        DrckTxt = ""

        Dim strDatei As String = PfadUser
        strDatei = strDatei & "KopfZeile.dat"


        Try
            If My.Computer.FileSystem.FileExists(strDatei) Then
                Button2.Enabled = True
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub SaveSteuerNr()
        Dim intFile As Integer
        Dim StrSteuerNr, StrIdNr, strDrckTxt, strDatei As String
        StrSteuerNr = txtStNr.Text
        StrIdNr = txtIdNr.Text
        strDrckTxt = txtDruckText.Text

        strDatei = PfadUser
        strDatei = strDatei & "KopfZeile.dat"

        ' The old file is deleted before the new one is written, so if writing fails, a message is
        ' shown and no saved header remains.
        If My.Computer.FileSystem.FileExists(strDatei) Then
            Kill(strDatei)
        End If

        intFile = FreeFile()
        Try
            FileOpen(intFile, strDatei, OpenMode.Output)

            ' The field order (print text, tax number, id number) must match the three Input calls
            ' in LadeSteuerNr, or the fields load into the wrong boxes.
            WriteLine(intFile, strDrckTxt, StrSteuerNr, StrIdNr)

            FileClose(intFile)
        Catch ex As Exception
            MessageBox.Show("Fehler beim Schreiben der Datei KopfZeile.dat   " & ex.Message, "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            FileClose(intFile)
        End Try
    End Sub


    Private Sub LadeSteuerNr()
        Dim intFile As Integer
        Dim StrSteuerNr, StrIdNr, strDrckTxt, strDatei As String
        StrSteuerNr = ""
        StrIdNr = ""
        strDrckTxt = ""
        strDatei = PfadUser
        strDatei = strDatei & "KopfZeile.dat"
        Try
            intFile = FreeFile()
            ' If the file is missing, nothing is read and the three boxes keep their current
            ' contents.
            If My.Computer.FileSystem.FileExists(strDatei) Then
                FileOpen(intFile, strDatei, OpenMode.Input)
                Input(intFile, strDrckTxt)
                Input(intFile, StrSteuerNr)
                Input(intFile, StrIdNr)
                FileClose(intFile)
                txtStNr.Text = StrSteuerNr
                txtIdNr.Text = StrIdNr
                txtDruckText.Text = strDrckTxt
            End If
        Catch ex As Exception
            MessageBox.Show("Fehler beim Lesen der Datei KopfZeile.dat  " & ex.Message, "Fehler", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            FileClose(intFile)
        End Try
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        SaveSteuerNr()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        LadeSteuerNr()
    End Sub

    Private Sub btnStNr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStNr.Click
        ' Adds three spaces and a label, e.g. text "Muster" and number "123" give "Muster   StNr.:
        ' 123". Each click appends again, so repeated clicks repeat the label.
        txtDruckText.Text = txtDruckText.Text & "   StNr.: " & txtStNr.Text
    End Sub

    Private Sub btnIdNr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIdNr.Click
        txtDruckText.Text = txtDruckText.Text & "   IdNr.: " & txtIdNr.Text
    End Sub

End Class
