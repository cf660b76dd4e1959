<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDrucktext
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
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtDruckText = New System.Windows.Forms.TextBox()
        Me.txtIdNr = New System.Windows.Forms.TextBox()
        Me.txtStNr = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.btnStNr = New System.Windows.Forms.Button()
        Me.btnIdNr = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'OK_Button
        '
        Me.OK_Button.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Location = New System.Drawing.Point(531, 413)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(160, 29)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "Übernehmen / Drucken"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(78, 413)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(99, 29)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "Abbrechen"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(75, 39)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(376, 18)
        Me.Label1.TabIndex = 189
        Me.Label1.Text = "Passen Sie bei Bedarf den Druck - Text (Überschrift) an:"
        '
        'txtDruckText
        '
        Me.txtDruckText.Location = New System.Drawing.Point(78, 82)
        Me.txtDruckText.Multiline = True
        Me.txtDruckText.Name = "txtDruckText"
        Me.txtDruckText.Size = New System.Drawing.Size(583, 75)
        Me.txtDruckText.TabIndex = 191
        '
        'txtIdNr
        '
        Me.txtIdNr.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIdNr.Location = New System.Drawing.Point(78, 212)
        Me.txtIdNr.Name = "txtIdNr"
        Me.txtIdNr.Size = New System.Drawing.Size(238, 24)
        Me.txtIdNr.TabIndex = 192
        '
        'txtStNr
        '
        Me.txtStNr.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtStNr.Location = New System.Drawing.Point(78, 242)
        Me.txtStNr.Name = "txtStNr"
        Me.txtStNr.Size = New System.Drawing.Size(238, 24)
        Me.txtStNr.TabIndex = 193
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(34, 215)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(45, 25)
        Me.Label2.TabIndex = 194
        Me.Label2.Text = "IdNr.:"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(34, 245)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(42, 21)
        Me.Label3.TabIndex = 195
        Me.Label3.Text = "StNr.:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(78, 277)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(238, 29)
        Me.Button1.TabIndex = 199
        Me.Button1.Text = "Einstellungen speichern"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Enabled = False
        Me.Button2.Location = New System.Drawing.Point(78, 309)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(238, 29)
        Me.Button2.TabIndex = 200
        Me.Button2.Text = "Einstellungen laden"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'btnStNr
        '
        Me.btnStNr.Location = New System.Drawing.Point(322, 242)
        Me.btnStNr.Name = "btnStNr"
        Me.btnStNr.Size = New System.Drawing.Size(203, 26)
        Me.btnStNr.TabIndex = 201
        Me.btnStNr.Text = "StNr.  an Kopfzeile anhängen"
        Me.btnStNr.UseVisualStyleBackColor = True
        '
        'btnIdNr
        '
        Me.btnIdNr.Location = New System.Drawing.Point(323, 213)
        Me.btnIdNr.Name = "btnIdNr"
        Me.btnIdNr.Size = New System.Drawing.Size(202, 26)
        Me.btnIdNr.TabIndex = 202
        Me.btnIdNr.Text = "IdNr.  an Kopfzeile anhängen"
        Me.btnIdNr.UseVisualStyleBackColor = True
        '
        'frmDrucktext
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(703, 454)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.btnIdNr)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.btnStNr)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtStNr)
        Me.Controls.Add(Me.txtIdNr)
        Me.Controls.Add(Me.txtDruckText)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDrucktext"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Druck - Text"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtDruckText As System.Windows.Forms.TextBox
    Friend WithEvents txtIdNr As System.Windows.Forms.TextBox
    Friend WithEvents txtStNr As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents btnStNr As System.Windows.Forms.Button
    Friend WithEvents btnIdNr As System.Windows.Forms.Button
End Class
