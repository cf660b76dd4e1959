<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSummen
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSummen))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.tabSummen = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.btnAnpassen = New System.Windows.Forms.Button()
        Me.btnDruckOhneGrafik = New System.Windows.Forms.Button()
        Me.btnDruckJahr = New System.Windows.Forms.Button()
        Me.cmdBuchen = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.TabGiro = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.cboJahr = New System.Windows.Forms.ComboBox()
        Me.btnAnm = New System.Windows.Forms.Button()
        Me.chkProzEinAusSa = New System.Windows.Forms.CheckBox()
        Me.chkProzAusSald = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.lstSumAnm = New System.Windows.Forms.ListBox()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.tabSummen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.TabGiro, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 200.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.tabSummen, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel2, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.TabGiro, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel3, 1, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 22.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 78.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 36.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(884, 664)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'tabSummen
        '
        Me.tabSummen.AllowDelete = True
        Me.tabSummen.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.tabSummen.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.Both
        Me.tabSummen.AutoSearch = C1.Win.C1FlexGrid.AutoSearchEnum.FromTop
        Me.tabSummen.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.XpThemes
        Me.tabSummen.ColumnInfo = resources.GetString("tabSummen.ColumnInfo")
        Me.TableLayoutPanel1.SetColumnSpan(Me.tabSummen, 2)
        Me.tabSummen.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tabSummen.Enabled = False
        Me.tabSummen.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.tabSummen.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.tabSummen.Location = New System.Drawing.Point(3, 219)
        Me.tabSummen.Name = "tabSummen"
        Me.tabSummen.Rows.Count = 1
        Me.tabSummen.Rows.DefaultSize = 17
        Me.tabSummen.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.ListBox
        Me.tabSummen.Size = New System.Drawing.Size(878, 405)
        Me.tabSummen.StyleInfo = resources.GetString("tabSummen.StyleInfo")
        Me.tabSummen.TabIndex = 2
        '
        'Panel2
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.Panel2, 2)
        Me.Panel2.Controls.Add(Me.btnAnpassen)
        Me.Panel2.Controls.Add(Me.btnDruckOhneGrafik)
        Me.Panel2.Controls.Add(Me.btnDruckJahr)
        Me.Panel2.Controls.Add(Me.cmdBuchen)
        Me.Panel2.Controls.Add(Me.btnClose)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 627)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(884, 37)
        Me.Panel2.TabIndex = 4
        '
        'btnAnpassen
        '
        Me.btnAnpassen.Location = New System.Drawing.Point(437, 5)
        Me.btnAnpassen.Name = "btnAnpassen"
        Me.btnAnpassen.Size = New System.Drawing.Size(254, 27)
        Me.btnAnpassen.TabIndex = 231
        Me.btnAnpassen.Text = "Ein-Ausgaben aus Anmerkung übernehmen"
        Me.btnAnpassen.UseVisualStyleBackColor = True
        Me.btnAnpassen.Visible = False
        '
        'btnDruckOhneGrafik
        '
        Me.btnDruckOhneGrafik.BackColor = System.Drawing.Color.Honeydew
        Me.btnDruckOhneGrafik.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnDruckOhneGrafik.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnDruckOhneGrafik.Location = New System.Drawing.Point(203, 0)
        Me.btnDruckOhneGrafik.Margin = New System.Windows.Forms.Padding(2)
        Me.btnDruckOhneGrafik.Name = "btnDruckOhneGrafik"
        Me.btnDruckOhneGrafik.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnDruckOhneGrafik.Size = New System.Drawing.Size(200, 34)
        Me.btnDruckOhneGrafik.TabIndex = 229
        Me.btnDruckOhneGrafik.Text = "Drucken ohne Grafik"
        Me.btnDruckOhneGrafik.UseVisualStyleBackColor = False
        '
        'btnDruckJahr
        '
        Me.btnDruckJahr.BackColor = System.Drawing.Color.Honeydew
        Me.btnDruckJahr.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnDruckJahr.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnDruckJahr.Location = New System.Drawing.Point(3, 0)
        Me.btnDruckJahr.Margin = New System.Windows.Forms.Padding(2)
        Me.btnDruckJahr.Name = "btnDruckJahr"
        Me.btnDruckJahr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnDruckJahr.Size = New System.Drawing.Size(196, 34)
        Me.btnDruckJahr.TabIndex = 230
        Me.btnDruckJahr.Text = "Drucken mit Grafik"
        Me.btnDruckJahr.UseVisualStyleBackColor = False
        '
        'cmdBuchen
        '
        Me.cmdBuchen.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdBuchen.BackColor = System.Drawing.Color.LightPink
        Me.cmdBuchen.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdBuchen.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdBuchen.Location = New System.Drawing.Point(705, 1)
        Me.cmdBuchen.Name = "cmdBuchen"
        Me.cmdBuchen.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdBuchen.Size = New System.Drawing.Size(131, 33)
        Me.cmdBuchen.TabIndex = 194
        Me.cmdBuchen.Text = "&Speichern"
        Me.cmdBuchen.UseVisualStyleBackColor = False
        Me.cmdBuchen.Visible = False
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.Image = CType(resources.GetObject("btnClose.Image"), System.Drawing.Image)
        Me.btnClose.Location = New System.Drawing.Point(842, 0)
        Me.btnClose.Margin = New System.Windows.Forms.Padding(0)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(39, 39)
        Me.btnClose.TabIndex = 12
        Me.ToolTip1.SetToolTip(Me.btnClose, "Zurück zur Übersicht")
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'TabGiro
        '
        Me.TabGiro.AllowDelete = True
        Me.TabGiro.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.TabGiro.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.Both
        Me.TabGiro.AutoSearch = C1.Win.C1FlexGrid.AutoSearchEnum.FromTop
        Me.TabGiro.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.XpThemes
        Me.TabGiro.ColumnInfo = resources.GetString("TabGiro.ColumnInfo")
        Me.TabGiro.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabGiro.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.TabGiro.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.TabGiro.Location = New System.Drawing.Point(3, 3)
        Me.TabGiro.Name = "TabGiro"
        Me.TabGiro.Rows.Count = 1
        Me.TabGiro.Rows.DefaultSize = 17
        Me.TabGiro.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.ListBox
        Me.TabGiro.Size = New System.Drawing.Size(678, 110)
        Me.TabGiro.StyleInfo = resources.GetString("TabGiro.StyleInfo")
        Me.TabGiro.TabIndex = 1
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.cboJahr)
        Me.Panel1.Controls.Add(Me.btnAnm)
        Me.Panel1.Controls.Add(Me.chkProzEinAusSa)
        Me.Panel1.Controls.Add(Me.chkProzAusSald)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 116)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(684, 100)
        Me.Panel1.TabIndex = 5
        '
        'cboJahr
        '
        Me.cboJahr.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboJahr.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboJahr.FormattingEnabled = True
        Me.cboJahr.Location = New System.Drawing.Point(492, 18)
        Me.cboJahr.Name = "cboJahr"
        Me.cboJahr.Size = New System.Drawing.Size(183, 23)
        Me.cboJahr.TabIndex = 204
        Me.cboJahr.Text = "Auswahl Jahr"
        '
        'btnAnm
        '
        Me.btnAnm.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAnm.Enabled = False
        Me.btnAnm.Location = New System.Drawing.Point(492, 45)
        Me.btnAnm.Name = "btnAnm"
        Me.btnAnm.Size = New System.Drawing.Size(186, 51)
        Me.btnAnm.TabIndex = 201
        Me.btnAnm.Text = "Zusätzliche Spalte mit Auswahl Anmerkung anzeigen"
        Me.btnAnm.UseVisualStyleBackColor = True
        '
        'chkProzEinAusSa
        '
        Me.chkProzEinAusSa.Enabled = False
        Me.chkProzEinAusSa.Location = New System.Drawing.Point(12, 22)
        Me.chkProzEinAusSa.Name = "chkProzEinAusSa"
        Me.chkProzEinAusSa.Size = New System.Drawing.Size(419, 17)
        Me.chkProzEinAusSa.TabIndex = 199
        Me.chkProzEinAusSa.Text = "Monatlicher Vergleich Einnahmen, Ausgaben, Saldo (Vergleich ab 2 Monaten)"
        Me.chkProzEinAusSa.UseVisualStyleBackColor = True
        '
        'chkProzAusSald
        '
        Me.chkProzAusSald.Checked = True
        Me.chkProzAusSald.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkProzAusSald.Location = New System.Drawing.Point(13, 45)
        Me.chkProzAusSald.Name = "chkProzAusSald"
        Me.chkProzAusSald.Size = New System.Drawing.Size(418, 17)
        Me.chkProzAusSald.TabIndex = 198
        Me.chkProzAusSald.Text = "Prozentuale Anteile Ausgaben und Saldo (Von Einnahmen = 100 %)"
        Me.chkProzAusSald.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.Location = New System.Drawing.Point(489, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(189, 13)
        Me.Label1.TabIndex = 195
        Me.Label1.Text = "Auswahl Spalte Anmerkungen  >>>"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.lstSumAnm)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(684, 0)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel3.Name = "Panel3"
        Me.TableLayoutPanel1.SetRowSpan(Me.Panel3, 2)
        Me.Panel3.Size = New System.Drawing.Size(200, 216)
        Me.Panel3.TabIndex = 6
        '
        'lstSumAnm
        '
        Me.lstSumAnm.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstSumAnm.FormattingEnabled = True
        Me.lstSumAnm.Location = New System.Drawing.Point(0, 0)
        Me.lstSumAnm.Name = "lstSumAnm"
        Me.lstSumAnm.Size = New System.Drawing.Size(200, 212)
        Me.lstSumAnm.TabIndex = 200
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'frmSummen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(884, 664)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(900, 600)
        Me.Name = "frmSummen"
        Me.Text = "Summen Einnahmen, Ausgaben und Saldo"
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.tabSummen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        CType(Me.TabGiro, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tabSummen As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Public WithEvents btnDruckJahr As System.Windows.Forms.Button
    Public WithEvents btnDruckOhneGrafik As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents TabGiro As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnAnpassen As System.Windows.Forms.Button
    Public WithEvents cmdBuchen As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkProzAusSald As System.Windows.Forms.CheckBox
    Friend WithEvents chkProzEinAusSa As System.Windows.Forms.CheckBox
    Friend WithEvents lstSumAnm As System.Windows.Forms.ListBox
    Friend WithEvents btnAnm As System.Windows.Forms.Button
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cboJahr As System.Windows.Forms.ComboBox
End Class
