<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBankkonten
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.cboEditAnm = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnFilterAnm = New System.Windows.Forms.Button()
        Me.btnFilterZuordnung = New System.Windows.Forms.Button()
        Me.btnDrucktext = New System.Windows.Forms.Button()
        Me.btnCsv = New System.Windows.Forms.Button()
        Me.btnSummen = New System.Windows.Forms.Button()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(24, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Anmerkungen"
        '
        'cboEditAnm
        '
        Me.cboEditAnm.FormattingEnabled = True
        Me.cboEditAnm.Location = New System.Drawing.Point(24, 44)
        Me.cboEditAnm.Name = "cboEditAnm"
        Me.cboEditAnm.Size = New System.Drawing.Size(260, 21)
        Me.cboEditAnm.Sorted = True
        Me.cboEditAnm.TabIndex = 0
        '
        'btnFilterAnm
        '
        Me.btnFilterAnm.Location = New System.Drawing.Point(24, 90)
        Me.btnFilterAnm.Name = "btnFilterAnm"
        Me.btnFilterAnm.Size = New System.Drawing.Size(260, 30)
        Me.btnFilterAnm.TabIndex = 1
        Me.btnFilterAnm.Text = "Filter Monat + Anmerkung"
        '
        'btnFilterZuordnung
        '
        Me.btnFilterZuordnung.Location = New System.Drawing.Point(24, 130)
        Me.btnFilterZuordnung.Name = "btnFilterZuordnung"
        Me.btnFilterZuordnung.Size = New System.Drawing.Size(260, 30)
        Me.btnFilterZuordnung.TabIndex = 2
        Me.btnFilterZuordnung.Text = "Filter Monat + Zuordnung"
        '
        'btnDrucktext
        '
        Me.btnDrucktext.Location = New System.Drawing.Point(24, 170)
        Me.btnDrucktext.Name = "btnDrucktext"
        Me.btnDrucktext.Size = New System.Drawing.Size(260, 30)
        Me.btnDrucktext.TabIndex = 3
        Me.btnDrucktext.Text = "Druck - Text"
        '
        'btnCsv
        '
        Me.btnCsv.Location = New System.Drawing.Point(24, 210)
        Me.btnCsv.Name = "btnCsv"
        Me.btnCsv.Size = New System.Drawing.Size(260, 30)
        Me.btnCsv.TabIndex = 4
        Me.btnCsv.Text = "CSV-Datei anzeigen"
        '
        'btnSummen
        '
        Me.btnSummen.Location = New System.Drawing.Point(24, 250)
        Me.btnSummen.Name = "btnSummen"
        Me.btnSummen.Size = New System.Drawing.Size(260, 30)
        Me.btnSummen.TabIndex = 5
        Me.btnSummen.Text = "Summen"
        '
        'lblStatus
        '
        Me.lblStatus.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(884, 40)
        Me.lblStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.Filter = "CSV-Dateien (*.csv)|*.csv|Alle Dateien (*.*)|*.*"
        Me.OpenFileDialog1.Title = "CSV-Datei anzeigen"
        '
        'frmBankkonten
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(884, 664)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cboEditAnm)
        Me.Controls.Add(Me.btnFilterAnm)
        Me.Controls.Add(Me.btnFilterZuordnung)
        Me.Controls.Add(Me.btnDrucktext)
        Me.Controls.Add(Me.btnCsv)
        Me.Controls.Add(Me.btnSummen)
        Me.Controls.Add(Me.lblStatus)
        Me.MinimumSize = New System.Drawing.Size(900, 600)
        Me.Name = "frmBankkonten"
        Me.Text = "Bankkonten"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cboEditAnm As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnFilterAnm As System.Windows.Forms.Button
    Friend WithEvents btnFilterZuordnung As System.Windows.Forms.Button
    Friend WithEvents btnDrucktext As System.Windows.Forms.Button
    Friend WithEvents btnCsv As System.Windows.Forms.Button
    Friend WithEvents btnSummen As System.Windows.Forms.Button
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
End Class
