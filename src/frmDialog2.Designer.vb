<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDialog2
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cboZuordnung = New System.Windows.Forms.ComboBox()
        Me.cboMonat = New System.Windows.Forms.ComboBox()
        Me.cboZuordnung2 = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cboBis = New System.Windows.Forms.ComboBox()
        Me.lblBis = New System.Windows.Forms.Label()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.lblVon = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(409, 374)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(146, 29)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(67, 23)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "OK"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(76, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(67, 23)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Abbrechen"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(42, 52)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(245, 13)
        Me.Label1.TabIndex = 181
        Me.Label1.Text = "Wählen Sie einen Filter Monat und Zuordnung aus"
        '
        'cboZuordnung
        '
        Me.cboZuordnung.FormattingEnabled = True
        Me.cboZuordnung.Items.AddRange(New Object() {"AUSGABEN", "BARAUSZAHLUNG", "BAREINZAHLUNG", "DIVERSES", "EINNAHMEN", "PRIVAT", "SPAREN", "STEUER"})
        Me.cboZuordnung.Location = New System.Drawing.Point(45, 184)
        Me.cboZuordnung.Name = "cboZuordnung"
        Me.cboZuordnung.Size = New System.Drawing.Size(220, 21)
        Me.cboZuordnung.Sorted = True
        Me.cboZuordnung.TabIndex = 180
        Me.cboZuordnung.Text = "Filter Zuordnung"
        '
        'cboMonat
        '
        Me.cboMonat.FormattingEnabled = True
        Me.cboMonat.Items.AddRange(New Object() {"Januar", "Februar", "März", "April", "Mai", "Juni", "Juli", "August", "September", "Oktober", "November", "Dezember"})
        Me.cboMonat.Location = New System.Drawing.Point(45, 105)
        Me.cboMonat.Name = "cboMonat"
        Me.cboMonat.Size = New System.Drawing.Size(220, 21)
        Me.cboMonat.TabIndex = 179
        Me.cboMonat.Text = "Filter Monat"
        '
        'cboZuordnung2
        '
        Me.cboZuordnung2.FormattingEnabled = True
        Me.cboZuordnung2.Items.AddRange(New Object() {"AUSGABEN", "BARAUSZAHLUNG", "BAREINZAHLUNG", "DIVERSES", "EINNAHMEN", "PRIVAT", "SPAREN", "STEUER"})
        Me.cboZuordnung2.Location = New System.Drawing.Point(45, 262)
        Me.cboZuordnung2.Name = "cboZuordnung2"
        Me.cboZuordnung2.Size = New System.Drawing.Size(220, 21)
        Me.cboZuordnung2.Sorted = True
        Me.cboZuordnung2.TabIndex = 182
        Me.cboZuordnung2.Text = "Filter Zuordnung"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(42, 168)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 13)
        Me.Label2.TabIndex = 183
        Me.Label2.Text = "Auswahl 1"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(42, 246)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(56, 13)
        Me.Label3.TabIndex = 184
        Me.Label3.Text = "Auswahl 2"
        '
        'cboBis
        '
        Me.cboBis.FormattingEnabled = True
        Me.cboBis.Items.AddRange(New Object() {"Januar", "Februar", "März", "April", "Mai", "Juni", "Juli", "August", "September", "Oktober", "November", "Dezember"})
        Me.cboBis.Location = New System.Drawing.Point(322, 108)
        Me.cboBis.Name = "cboBis"
        Me.cboBis.Size = New System.Drawing.Size(203, 21)
        Me.cboBis.TabIndex = 185
        Me.cboBis.Text = "Januar"
        Me.cboBis.Visible = False
        '
        'lblBis
        '
        Me.lblBis.AutoSize = True
        Me.lblBis.Location = New System.Drawing.Point(293, 111)
        Me.lblBis.Name = "lblBis"
        Me.lblBis.Size = New System.Drawing.Size(23, 13)
        Me.lblBis.TabIndex = 186
        Me.lblBis.Text = "bis:"
        Me.lblBis.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblBis.Visible = False
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(322, 52)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(203, 17)
        Me.CheckBox1.TabIndex = 187
        Me.CheckBox1.Text = "Auswahl meherer Monate (von  /  bis)"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'lblVon
        '
        Me.lblVon.AutoSize = True
        Me.lblVon.Location = New System.Drawing.Point(16, 108)
        Me.lblVon.Name = "lblVon"
        Me.lblVon.Size = New System.Drawing.Size(29, 13)
        Me.lblVon.TabIndex = 188
        Me.lblVon.Text = "Von:"
        Me.lblVon.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblVon.Visible = False
        '
        'frmDialog2
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(567, 415)
        Me.Controls.Add(Me.lblVon)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.lblBis)
        Me.Controls.Add(Me.cboBis)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cboZuordnung2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cboZuordnung)
        Me.Controls.Add(Me.cboMonat)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDialog2"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Filter Monat + Zuordnung"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboZuordnung As System.Windows.Forms.ComboBox
    Friend WithEvents cboMonat As System.Windows.Forms.ComboBox
    Friend WithEvents cboZuordnung2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboBis As System.Windows.Forms.ComboBox
    Friend WithEvents lblBis As System.Windows.Forms.Label
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents lblVon As System.Windows.Forms.Label

End Class
