' Stand-in for ComponentOne's C1.Win.C1FlexGrid grid control: the types and enum members that
' the forms of this program call, written from those callers (see README).

Public Enum AllowDraggingEnum
    None
End Enum

Public Enum AllowResizingEnum
    Both
End Enum

Public Enum AutoSearchEnum
    FromTop
End Enum

Public Enum KeyActionEnum
    MoveAcross
End Enum

Public Enum SelectionModeEnum
    Cell
    ListBox
End Enum

Public Enum HighLightEnum
    Always
End Enum

Public Enum FocusRectEnum
    Light
End Enum

Public Enum DrawModeEnum
    Normal
    OwnerDraw
End Enum

<Flags()> Public Enum DrawCellFlags
    Background = 1
    Border = 2
    Content = 4
End Enum

Public Enum FileFormatEnum
    TextTab
    TextCustom
End Enum

<Flags()> Public Enum FileFlags
    None = 0
End Enum

Public Enum AggregateEnum
    Sum
    Max
    Min
End Enum

Public Enum SortFlags
    Ascending
End Enum

' 0 (no member) aligns numbers right and text left.
Public Enum TextAlignEnum
    LeftCenter = 1
End Enum

<Flags()> Public Enum PrintGridFlags
    ShowPrintDialog = 1
    ShowPreviewDialog = 2
End Enum

' Cell borders: Flat draws grid lines, None draws none.
Public Enum BorderStyleEnum
    Flat
    None
End Enum

Namespace Util.BaseControls
    ' The control's own border: None draws none, any other value a thin frame.
    Public Enum BorderStyleEnum
        None
        XpThemes
    End Enum
End Namespace

Public Class CellBorder
    Public Property Style As BorderStyleEnum
End Class

Public Class CellStyle
    Public Property Font As Font
    Public Property BackColor As Color
    Public Property ForeColor As Color
    Public ReadOnly Property Border As New CellBorder
End Class

Public Class CellStyleCollection
    Public ReadOnly Property Normal As New CellStyle With {.BackColor = Color.White, .ForeColor = Color.Black}
    Public ReadOnly Property Alternate As New CellStyle
    Public ReadOnly Property Highlight As New CellStyle With {.BackColor = SystemColors.Highlight, .ForeColor = SystemColors.HighlightText}
    Public ReadOnly Property Fixed As New CellStyle With {.BackColor = SystemColors.Control, .ForeColor = SystemColors.ControlText}
    Public ReadOnly Property EmptyArea As New CellStyle With {.BackColor = SystemColors.AppWorkspace}
    Private ReadOnly eigene As New Dictionary(Of String, CellStyle)

    Public Function Add(name As String) As CellStyle
        Dim s As New CellStyle
        eigene(name) = s
        Return s
    End Function

    Friend Function Finde(name As String) As CellStyle
        Select Case name
            Case "Normal" : Return Normal
            Case "Alternate" : Return Alternate
            Case "Highlight" : Return Highlight
            Case "Fixed" : Return Fixed
            Case "EmptyArea" : Return EmptyArea
        End Select
        If Not eigene.ContainsKey(name) Then Return Add(name)
        Return eigene(name)
    End Function
End Class

Public Class Row
    Friend ReadOnly Daten As New List(Of Object)
    Friend ReadOnly Grid As C1FlexGrid
    Private mSelected As Boolean

    Friend Sub New(grid As C1FlexGrid)
        Me.Grid = grid
    End Sub

    Friend Function Wert(col As Integer) As Object
        If col < Daten.Count Then Return Daten(col)
        Return Nothing
    End Function

    Public ReadOnly Property Index As Integer
        Get
            Return Grid.Rows.Liste.IndexOf(Me)
        End Get
    End Property

    Public Property Selected As Boolean
        Get
            Return mSelected
        End Get
        Set(value As Boolean)
            mSelected = value
            Grid.Invalidate()
        End Set
    End Property
End Class

Public Class RowCollection
    Friend ReadOnly Liste As New List(Of Row)
    Private ReadOnly grid As C1FlexGrid

    Friend Sub New(grid As C1FlexGrid)
        Me.grid = grid
    End Sub

    Public Property DefaultSize As Integer = 17

    Public Property Count As Integer
        Get
            Return Liste.Count
        End Get
        Set(value As Integer)
            Do While Liste.Count < value
                Liste.Add(New Row(grid))
            Loop
            If Liste.Count > value Then Liste.RemoveRange(value, Liste.Count - value)
            grid.Anordnen()
        End Set
    End Property

    Default Public ReadOnly Property Item(index As Integer) As Row
        Get
            Return Liste(index)
        End Get
    End Property

    Public ReadOnly Property Selected As List(Of Row)
        Get
            Return Liste.Where(Function(r) r.Selected).ToList()
        End Get
    End Property

    Public Sub Remove(row As Row)
        Liste.Remove(row)
        grid.Anordnen()
    End Sub
End Class

Public Class Column
    Public Property Width As Integer = 85
    Public Property Visible As Boolean = True
    Public Property AllowEditing As Boolean = True
    Public Property DataType As Type
    Public ReadOnly Property Style As New CellStyle
    Public Property TextAlign As TextAlignEnum
    Public Property Caption As String = ""
    Public Property ComboList As String = ""

    Public Property WidthDisplay As Integer
        Get
            Return Width
        End Get
        Set(value As Integer)
            Width = value
        End Set
    End Property
End Class

Public Class ColumnCollection
    Friend ReadOnly Liste As New List(Of Column)
    Private ReadOnly grid As C1FlexGrid

    Friend Sub New(grid As C1FlexGrid)
        Me.grid = grid
    End Sub

    Public Property Count As Integer
        Get
            Return Liste.Count
        End Get
        Set(value As Integer)
            Do While Liste.Count < value
                Liste.Add(New Column)
            Loop
            If Liste.Count > value Then
                Liste.RemoveRange(value, Liste.Count - value)
                For Each r In grid.Rows.Liste
                    If r.Daten.Count > value Then r.Daten.RemoveRange(value, r.Daten.Count - value)
                Next
            End If
            grid.Anordnen()
        End Set
    End Property

    Default Public ReadOnly Property Item(index As Integer) As Column
        Get
            Return Liste(index)
        End Get
    End Property
End Class

Public Class RowColEventArgs
    Inherits EventArgs
    Public ReadOnly Property Row As Integer
    Public ReadOnly Property Col As Integer

    Public Sub New(row As Integer, col As Integer)
        Me.Row = row
        Me.Col = col
    End Sub
End Class

Public Class OwnerDrawCellEventArgs
    Inherits EventArgs
    Private ReadOnly grid As C1FlexGrid
    Public ReadOnly Property Row As Integer
    Public ReadOnly Property Col As Integer
    Public ReadOnly Property Bounds As Rectangle
    Public ReadOnly Property Graphics As Graphics
    Friend Property Gezeichnet As Boolean

    Friend Sub New(grid As C1FlexGrid, g As Graphics, row As Integer, col As Integer, bounds As Rectangle)
        Me.grid = grid
        Graphics = g
        Me.Row = row
        Me.Col = col
        Me.Bounds = bounds
    End Sub

    Public Sub DrawCell(flags As DrawCellFlags)
        grid.ZeichneZelle(Graphics, Row, Col, Bounds, flags)
        Gezeichnet = True
    End Sub
End Class

Public Class GridPrintParameters
    Private mDokument As Printing.PrintDocument
    Private mVorschau As PrintPreviewDialog
    Public Property HeaderFont As Font = New Font("Arial", 12)
    Public Property FooterFont As Font = New Font("Arial", 10)

    Public ReadOnly Property PrintDocument As Printing.PrintDocument
        Get
            If mDokument Is Nothing Then mDokument = New Printing.PrintDocument
            Return mDokument
        End Get
    End Property

    Public ReadOnly Property PrintPreviewDialog As PrintPreviewDialog
        Get
            If mVorschau Is Nothing Then
                mVorschau = New PrintPreviewDialog
                ' Mono's preview leaves its print button (tag 0) without action: here it prints the document.
                For Each leiste In mVorschau.Controls.OfType(Of ToolBar)().Where(Function(t) Type.GetType("Mono.Runtime") IsNot Nothing)
                    AddHandler leiste.ButtonClick, AddressOf VorschauDrucken
                Next
            End If
            Return mVorschau
        End Get
    End Property

    Private Sub VorschauDrucken(sender As Object, e As ToolBarButtonClickEventArgs)
        If Not Equals(e.Button.Tag, 0) Then Return
        Dim doc = mVorschau.Document, bisher = doc.PrintController
        doc.PrintController = New Printing.StandardPrintController
        Try
            doc.Print()
        Finally
            doc.PrintController = bisher
        End Try
    End Sub
End Class
