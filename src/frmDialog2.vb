''' <summary>
''' Collects month and assignment filters into the shared GlobalModGiro fields and checks them when
''' OK is pressed. The combo box handlers write each selection straight into GlobalModGiro as soon
''' as it changes, so OK only validates what is already stored. The optional end month is shown only
''' while CheckBox1 is ticked. It must lie after the start month, which is checked both on selection
''' and again on OK.
''' </summary>
Public Class frmDialog2

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' FiMo is -1 while no month is picked. Only Yes keeps the dialog open; No and Cancel both
        ' let the check continue.
        If Bkto.GlobalModGiro.FiMo = -1 Then
            If MessageBox.Show("Sie haben keinen Monat ausgewählt !" & vbCrLf & _
                               "Wollen Sie jetzt einen Monat auswählen ?", _
                               "Filter Monat", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.Yes Then Exit Sub
        End If

        ' Yes clears FiAnm and returns so the user can pick again; any other answer keeps the
        ' current value.
        If Bkto.GlobalModGiro.FiAnm = "" Or Bkto.GlobalModGiro.FiAnm = "Filter Monat" Then
            If MessageBox.Show("Sie haben keinen Filter Zuordnung ausgewählt !" & vbCrLf & _
                               "Wollen Sie jetzt einen Filter Zuordnung auswählen ?", _
                               "Filter Zuordnung", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.Yes Then
                Bkto.GlobalModGiro.FiAnm = ""
                Exit Sub
            End If
        End If

        If CheckBox1.Checked Then
            ' Example: with FiMo = 2 (März), the end month must be 4 (April) or later; picking
            ' März gives AuswMo2 = 3, which is rejected.
            If Bkto.GlobalModGiro.AuswMo2 <= GlobalModGiro.FiMo + 1 Then
                MessageBox.Show("Filter Auswahl Monat  [bis:] " & vbCrLf & _
                                "muß größer als Filter Monat Auswahl  [von:]  sein!", _
                                "Filter Monat [bis:]", MessageBoxButtons.OK)
                ' Setting the index to -1 fires cboBis_SelectedIndexChanged, which stores 0 and
                ' skips its message because the index is negative.
                Bkto.GlobalModGiro.AuswMo2 = 0 : cboBis.SelectedIndex = -1 : cboBis.Focus()
                Exit Sub
            End If
        Else
            ' An unticked box stores 0 ("no end month") even if cboBis still shows a selection.
            Bkto.GlobalModGiro.AuswMo2 = 0
        End If

        ' All filter values are already in GlobalModGiro, so OK only sets the result.
        Me.DialogResult = Windows.Forms.DialogResult.OK : Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel : Me.Close()
    End Sub

    Private Sub cboMonat_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboMonat.SelectedIndexChanged
        ' SelectedIndex is -1 when nothing is selected, which OK_Button_Click tests for.
        Bkto.GlobalModGiro.FiMo = cboMonat.SelectedIndex
        Bkto.GlobalModGiro.FiMonat = cboMonat.Text
    End Sub

    Private Sub cboZuordnung_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboZuordnung.SelectedIndexChanged
        Bkto.GlobalModGiro.FiAnm = cboZuordnung.Text
    End Sub

    Private Sub cboZuordnung2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboZuordnung2.SelectedIndexChanged
        Bkto.GlobalModGiro.FiAnm2 = cboZuordnung2.Text
    End Sub

    Private Sub cboBis_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboBis.SelectedIndexChanged
        ' The +1 gives month numbers 1 to 12 (Januar = 1), which keeps 0 free for "no end month";
        ' FiMo counts from Januar = 0, hence FiMo + 1 below. Index -1 (the reset) is not checked.
        Bkto.GlobalModGiro.AuswMo2 = cboBis.SelectedIndex + 1
        If cboBis.SelectedIndex >= 0 And Bkto.GlobalModGiro.AuswMo2 <= GlobalModGiro.FiMo + 1 Then
            MessageBox.Show("Filter Auswahl Monat  [bis:] " & vbCrLf & _
                            "muß größer als Filter Monat Auswahl  [von:]  sein!", _
                            "Filter Monat [bis:]", MessageBoxButtons.OK)
            cboBis.SelectedIndex = -1 : cboBis.Focus()
        End If
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        lblVon.Visible = CheckBox1.Checked
        lblBis.Visible = CheckBox1.Checked
        ' Hiding cboBis keeps its selection; OK_Button_Click zeroes AuswMo2 instead.
        cboBis.Visible = CheckBox1.Checked
    End Sub
End Class
