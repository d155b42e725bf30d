' A plain stand-in for Excel ("Excel.Application"), which is not to be had here: no Excel, no COM.
' The program drives Excel by late binding (modExcel); CreateObject("Excel.Application") makes
' this class under Mono. It holds only the members modExcel calls, keeps what it is told, and its
' Workbook.Save writes the opened file as a real .xlsx through ClosedXML: column widths, row
' heights, fills, borders, merged cells, the pictures at their places, page breaks and page setup.
Imports System.Runtime.InteropServices
Imports ClosedXML.Excel

''' <summary>
''' Starts every sheet empty instead of reading it from the opened file. Rows, columns, fills and
''' borders hold only what the program has set, and Save lays them over the file on disk. So Top,
''' Left, Width and Height measure default sizes (rows of 15 points) wherever nothing was set,
''' unlike Excel, which measures the sheet as it stands.
''' </summary>
<ProgId("Excel.Application")>
Public Class Application
    ''' <summary>
    ''' Fixed values, where Excel reports its installed version and the handle of its main window.
    ''' </summary>
    Public ReadOnly Property Version As String = "16.0"
    Public ReadOnly Property Hwnd As Integer = 1
    Public ReadOnly Property ActiveWindow As New Window
    Public ReadOnly Property Workbooks As Workbooks

    Public Sub New()
        Workbooks = New Workbooks(Me)
    End Sub

    Public Function CentimetersToPoints(cm As Double) As Double
        Return cm / 2.54 * 72
    End Function

    ''' <summary>
    ''' Does nothing, where Excel's Quit shuts the application down.
    ''' </summary>
    Public Sub Quit()
    End Sub
End Class

Public Class Window
    Public Property Zoom As Object = 100
End Class

Public Class Workbooks
    Private ReadOnly App As Application
    Friend Sub New(app As Application)
        Me.App = app
    End Sub

    Public Function Open(fileName As String) As Workbook
        Return New Workbook(App, fileName)
    End Function
End Class

Public Class Workbook
    Public ReadOnly Property Parent As Application
    Public ReadOnly Property ActiveSheet As New Worksheet
    Private ReadOnly FileName As String

    Friend Sub New(app As Application, fileName As String)
        Parent = app
        Me.FileName = fileName
        Using wb As New XLWorkbook(fileName)
        End Using
    End Sub

    Public Sub Save()
        Dim sh As Worksheet = ActiveSheet
        Using wb As New XLWorkbook(FileName)
            Dim ws = wb.Worksheet(1)
            For Each c In sh.ColumnWidths
                ws.Column(c.Key).Width = c.Value
            Next
            For Each r In sh.RowHeights
                ws.Row(r.Key).Height = r.Value
            Next
            For Each f In sh.Fills
                ws.Cell(f.Key.Item1, f.Key.Item2).Style.Fill.BackgroundColor = XLColor.FromColor(f.Value)
            Next
            For Each b In sh.Edges
                Dim border = ws.Cell(b.Key.Item1, b.Key.Item2).Style.Border
                Dim style = Border_Style(b.Value.Weight)
                Dim color = XLColor.FromColor(b.Value.Color)
                Select Case b.Key.Item3
                    Case Edge.Top : border.TopBorder = style : border.TopBorderColor = color
                    Case Edge.Bottom : border.BottomBorder = style : border.BottomBorderColor = color
                    Case Edge.Left : border.LeftBorder = style : border.LeftBorderColor = color
                    Case Edge.Right : border.RightBorder = style : border.RightBorderColor = color
                End Select
            Next
            For Each m In sh.Merges
                ws.Range(m.R1, m.C1, m.R2, m.C2).Merge()
            Next
            For Each p In sh.Shapes.Items
                Using ms As New MemoryStream(p.Bytes)
                    Dim pic = ws.AddPicture(ms)
                    ' Anchored at the cells that hold its corners, with the offsets inside them.
                    Dim a = sh.Cell_At(p.Left, p.Top), b = sh.Cell_At(p.Left + Math.Max(0.75, p.Width), p.Top + Math.Max(0.75, p.Height))
                    pic.MoveTo(ws.Cell(a.Item1, a.Item2), Pixels(a.Item3), Pixels(a.Item4), ws.Cell(b.Item1, b.Item2), Pixels(b.Item3), Pixels(b.Item4))
                    ' Only 1 (xlMoveAndSize) is kept. Both 2 (xlMove, the default here) and 3
                    ' (xlFreeFloating) come out free-floating, while Excel moves an xlMove picture
                    ' with its cells without resizing it.
                    pic.Placement = If(CInt(p.Placement) = 1, Drawings.XLPicturePlacement.MoveAndSize, Drawings.XLPicturePlacement.FreeFloating)
                End Using
            Next
            With sh.PageSetup
                ' Only A4 (9) and landscape (2) are applied; any other paper size or orientation
                ' leaves the file's own setting.
                If CInt(.PaperSize) = 9 Then ws.PageSetup.PaperSize = XLPaperSize.A4Paper
                If CInt(.Orientation) = 2 Then ws.PageSetup.PageOrientation = XLPageOrientation.Landscape
                ws.PageSetup.Margins.Left = .LeftMargin / 72
                ws.PageSetup.Margins.Right = .RightMargin / 72
                ws.PageSetup.Margins.Top = .TopMargin / 72
                ws.PageSetup.Margins.Bottom = .BottomMargin / 72
                ws.PageSetup.Margins.Header = .HeaderMargin / 72
                ws.PageSetup.Margins.Footer = .FooterMargin / 72
                ' FitToPagesTall and Zoom are never written, unlike Excel, where they scale the
                ' printout.
                If .FitToPagesWide IsNot Nothing AndAlso CInt(.FitToPagesWide) > 0 Then ws.PageSetup.FitToPages(CInt(.FitToPagesWide), 0)
                ws.PageSetup.CenterHorizontally = CBool(.CenterHorizontally)
                ws.PageSetup.CenterVertically = CBool(.CenterVertically)
                If .CenterHeader <> "" Then ws.PageSetup.Header.Center.AddText(.CenterHeader)
            End With
            For Each r In sh.HPageBreaks.Rows
                ws.PageSetup.AddHorizontalPageBreak(r)
            Next
            wb.Save()
        End Using
    End Sub

    ''' <summary>
    ''' Ignores saveChanges and does nothing: unlike Excel's Close, it never saves, so only Save
    ''' writes the file.
    ''' </summary>
    Public Sub Close(Optional saveChanges As Object = Nothing)
    End Sub

    Private Shared Function Pixels(points As Double) As Integer
        Return CInt(points * 96 / 72)
    End Function

    Private Shared Function Border_Style(weight As Integer) As XLBorderStyleValues
        Select Case weight
            Case 1 : Return XLBorderStyleValues.Hair
            Case 2 : Return XLBorderStyleValues.Thin
            Case 3 : Return XLBorderStyleValues.Medium
            Case Else : Return XLBorderStyleValues.Thick
        End Select
    End Function
End Class

Friend Enum Edge
    Top
    Bottom
    Left
    Right
End Enum

Friend Class EdgeLine
    Public Weight As Integer = 2
    Public Color As Color = Color.Black
End Class

Friend Class Merged
    Public R1, C1, R2, C2 As Integer
End Class

Public Class Worksheet
    Friend Const RowCount As Integer = 1048576
    Friend Const ColumnCount As Integer = 16384
    Friend ReadOnly RowHeights As New Dictionary(Of Integer, Double)
    Friend ReadOnly ColumnWidths As New Dictionary(Of Integer, Double)
    Friend ReadOnly Fills As New Dictionary(Of Tuple(Of Integer, Integer), Color)
    Friend ReadOnly Edges As New Dictionary(Of Tuple(Of Integer, Integer, Edge), EdgeLine)
    Friend ReadOnly Merges As New List(Of Merged)

    Public ReadOnly Property Shapes As New Shapes
    Public ReadOnly Property HPageBreaks As New HPageBreaks
    Public ReadOnly Property PageSetup As New PageSetup

    Public Function Rows(Optional index As Object = Nothing) As Range
        If index Is Nothing Then Return New Range(Me, 1, 1, RowCount, ColumnCount, RangeKind.Rows)
        Return New Range(Me, CInt(index), 1, CInt(index), ColumnCount, RangeKind.Rows)
    End Function

    Public Function Columns(Optional index As Object = Nothing) As Range
        If index Is Nothing Then Return New Range(Me, 1, 1, RowCount, ColumnCount, RangeKind.Columns)
        Return New Range(Me, 1, CInt(index), RowCount, CInt(index), RangeKind.Columns)
    End Function

    Public Function Cells(row As Integer, column As Integer) As Range
        Return New Range(Me, row, column, row, column, RangeKind.Cells)
    End Function

    Public Function Range(cell1 As Range, cell2 As Range) As Range
        Return New Range(Me, Math.Min(cell1.R1, cell2.R1), Math.Min(cell1.C1, cell2.C1), Math.Max(cell1.R2, cell2.R2), Math.Max(cell1.C2, cell2.C2), RangeKind.Cells)
    End Function

    Public Sub ResetAllPageBreaks()
        HPageBreaks.Rows.Clear()
    End Sub

    ' Sizes in points: rows 15 by default; columns from their width in characters (7 px each + 5).
    Friend Function Row_Points(r As Integer) As Double
        Return If(RowHeights.ContainsKey(r), RowHeights(r), 15)
    End Function

    Friend Function Column_Points(c As Integer) As Double
        Dim w As Double = If(ColumnWidths.ContainsKey(c), ColumnWidths(c), 8.43)
        Return Math.Truncate(If(w < 1, w * 12, w * 7 + 5)) * 0.75
    End Function

    ''' <summary>The row and column of the cell that holds a point, and the point's offset in it.</summary>
    Friend Function Cell_At(left As Double, top As Double) As Tuple(Of Integer, Integer, Double, Double)
        Dim r As Integer = 1, c As Integer = 1
        While left >= Column_Points(c)
            left -= Column_Points(c)
            c += 1
        End While
        While top >= Row_Points(r)
            top -= Row_Points(r)
            r += 1
        End While
        Return Tuple.Create(r, c, left, top)
    End Function
End Class

Friend Enum RangeKind
    Cells
    Rows
    Columns
End Enum

Public Class Range
    Private ReadOnly Sheet As Worksheet
    Friend ReadOnly R1, C1, R2, C2 As Integer
    Private ReadOnly Kind As RangeKind

    Friend Sub New(sheet As Worksheet, r1 As Integer, c1 As Integer, r2 As Integer, c2 As Integer, kind As RangeKind)
        Me.Sheet = sheet
        Me.R1 = r1 : Me.C1 = c1 : Me.R2 = r2 : Me.C2 = c2
        Me.Kind = kind
    End Sub

    Public ReadOnly Property Count As Integer
        Get
            Select Case Kind
                Case RangeKind.Rows : Return R2 - R1 + 1
                Case RangeKind.Columns : Return C2 - C1 + 1
            End Select
            Return (R2 - R1 + 1) * (C2 - C1 + 1)
        End Get
    End Property

    Public Property RowHeight As Double
        Get
            Return Sheet.Row_Points(R1)
        End Get
        Set(value As Double)
            For r As Integer = R1 To R2
                Sheet.RowHeights(r) = value
            Next
        End Set
    End Property

    Public Property ColumnWidth As Double
        Get
            Return If(Sheet.ColumnWidths.ContainsKey(C1), Sheet.ColumnWidths(C1), 8.43)
        End Get
        Set(value As Double)
            For c As Integer = C1 To C2
                Sheet.ColumnWidths(c) = value
            Next
        End Set
    End Property

    Public ReadOnly Property Top As Double
        Get
            Dim t As Double = 0
            For r As Integer = 1 To R1 - 1
                t += Sheet.Row_Points(r)
            Next
            Return t
        End Get
    End Property

    Public ReadOnly Property Left As Double
        Get
            Dim l As Double = 0
            For c As Integer = 1 To C1 - 1
                l += Sheet.Column_Points(c)
            Next
            Return l
        End Get
    End Property

    Public ReadOnly Property Width As Double
        Get
            Dim w As Double = 0
            For c As Integer = C1 To C2
                w += Sheet.Column_Points(c)
            Next
            Return w
        End Get
    End Property

    Public ReadOnly Property Height As Double
        Get
            Dim h As Double = 0
            For r As Integer = R1 To R2
                h += Sheet.Row_Points(r)
            Next
            Return h
        End Get
    End Property

    Public ReadOnly Property MergeArea As Range
        Get
            For Each m In Sheet.Merges
                If R1 >= m.R1 AndAlso R1 <= m.R2 AndAlso C1 >= m.C1 AndAlso C1 <= m.C2 Then Return New Range(Sheet, m.R1, m.C1, m.R2, m.C2, RangeKind.Cells)
            Next
            Return Me
        End Get
    End Property

    Public ReadOnly Property Interior As New Interior(Me)

    Friend Sub Fill(color As Color)
        For r As Integer = R1 To R2
            For c As Integer = C1 To C2
                Sheet.Fills(Tuple.Create(r, c)) = color
            Next
        Next
    End Sub

    ''' <summary>No index: every edge of every cell. 12 (xlInsideHorizontal): the lines between rows.</summary>
    Public Function Borders(Optional index As Object = Nothing) As Borders
        Dim lines As New List(Of EdgeLine)
        For r As Integer = R1 To R2
            For c As Integer = C1 To C2
                ' Any index other than 12 gives no lines, so setting them changes nothing, whereas
                ' Excel takes 7 to 11 as the outer edges and the inside verticals.
                Dim sides As Edge() = If(index Is Nothing, {Edge.Top, Edge.Bottom, Edge.Left, Edge.Right}, If(CInt(index) = 12, If(r < R2, {Edge.Bottom}, New Edge() {}), New Edge() {}))
                For Each s In sides
                    Dim key = Tuple.Create(r, c, s)
                    If Not Sheet.Edges.ContainsKey(key) Then Sheet.Edges(key) = New EdgeLine
                    lines.Add(Sheet.Edges(key))
                Next
            Next
        Next
        Return New Borders(lines)
    End Function

    Public Sub Merge()
        Sheet.Merges.Add(New Merged With {.R1 = R1, .C1 = C1, .R2 = R2, .C2 = C2})
    End Sub

    ''' <summary>Copies the fills, borders and merged cells of this range to the one starting at destination.</summary>
    Public Sub Copy(destination As Range)
        ' Values, sizes and pictures are not copied, unlike Excel's Copy.
        Dim dr As Integer = destination.R1 - R1, dc As Integer = destination.C1 - C1
        For Each f In Sheet.Fills.Where(Function(x) Inside(x.Key.Item1, x.Key.Item2)).ToList
            Sheet.Fills(Tuple.Create(f.Key.Item1 + dr, f.Key.Item2 + dc)) = f.Value
        Next
        For Each b In Sheet.Edges.Where(Function(x) Inside(x.Key.Item1, x.Key.Item2)).ToList
            Sheet.Edges(Tuple.Create(b.Key.Item1 + dr, b.Key.Item2 + dc, b.Key.Item3)) = New EdgeLine With {.Weight = b.Value.Weight, .Color = b.Value.Color}
        Next
        For Each m In Sheet.Merges.Where(Function(x) Inside(x.R1, x.C1) AndAlso Inside(x.R2, x.C2)).ToList
            Sheet.Merges.Add(New Merged With {.R1 = m.R1 + dr, .C1 = m.C1 + dc, .R2 = m.R2 + dr, .C2 = m.C2 + dc})
        Next
    End Sub

    Private Function Inside(r As Integer, c As Integer) As Boolean
        Return r >= R1 AndAlso r <= R2 AndAlso c >= C1 AndAlso c <= C2
    End Function

    ''' <summary>
    ''' Does nothing, where Excel selects the range.
    ''' </summary>
    Public Sub [Select]()
    End Sub

    ''' <summary>Deletes a whole row or column: the sizes of the ones after it move up or left.</summary>
    Public Sub Delete()
        ' Only stored heights or widths shift, and a range of cells is not deleted at all. Fills,
        ' borders, merges, page breaks and pictures stay put, where Excel moves them with the
        ' cells.
        If Kind = RangeKind.Rows Then
            Shift(Sheet.RowHeights, R1)
        ElseIf Kind = RangeKind.Columns Then
            Shift(Sheet.ColumnWidths, C1)
        End If
    End Sub

    Private Shared Sub Shift(sizes As Dictionary(Of Integer, Double), index As Integer)
        Dim moved = sizes.Where(Function(x) x.Key > index).OrderBy(Function(x) x.Key).ToList
        sizes.Remove(index)
        For Each m In moved
            sizes.Remove(m.Key)
            sizes(m.Key - 1) = m.Value
        Next
    End Sub
End Class

Public Class Interior
    Private ReadOnly Owner As Range
    Friend Sub New(owner As Range)
        Me.Owner = owner
    End Sub

    Public WriteOnly Property Color As Object
        Set(value As Object)
            Owner.Fill(To_Color(value))
        End Set
    End Property

    Friend Shared Function To_Color(value As Object) As Color
        If TypeOf value Is Color Then Return CType(value, Color)
        Dim v As Integer = CInt(value)   ' Excel's RGB: red in the low byte
        Return Drawing.Color.FromArgb(v And &HFF, (v >> 8) And &HFF, (v >> 16) And &HFF)
    End Function
End Class

Public Class Borders
    Private ReadOnly Lines As List(Of EdgeLine)
    Friend Sub New(lines As List(Of EdgeLine))
        Me.Lines = lines
    End Sub

    ''' <summary>
    ''' Kept but never used: a line is written even for xlLineStyleNone (-4142), which removes the
    ''' line in Excel.
    ''' </summary>
    Public Property LineStyle As Object = 1

    Public WriteOnly Property Weight As Object
        Set(value As Object)
            For Each l In Lines
                l.Weight = CInt(value)
            Next
        End Set
    End Property

    Public WriteOnly Property Color As Object
        Set(value As Object)
            For Each l In Lines
                l.Color = Interior.To_Color(value)
            Next
        End Set
    End Property
End Class

Public Class Shapes
    Friend ReadOnly Items As New List(Of Shape)

    ''' <summary>The picture is read at once, as Excel embeds it, so the file may be reused.</summary>
    Public Function AddPicture(fileName As String, linkToFile As Object, saveWithDocument As Object, left As Double, top As Double, width As Double, height As Double) As Shape
        Dim s As New Shape With {.Bytes = File.ReadAllBytes(fileName), .Left = left, .Top = top, .Width = width, .Height = height}
        Items.Add(s)
        Return s
    End Function
End Class

Public Class Shape
    Friend Bytes As Byte()
    Public Property Top As Double
    Public Property Left As Double
    Public Property Width As Double
    Public Property Height As Double
    Public Property Placement As Object = 2
    ''' <summary>
    ''' Line and fill settings are kept but never written, unlike Excel, where they draw the
    ''' picture's outline and background.
    ''' </summary>
    Public ReadOnly Property Line As New LineFormat
    Public ReadOnly Property Fill As New FillFormat

    ''' <summary>
    ''' Does nothing, where Excel changes the stacking order.
    ''' </summary>
    Public Sub ZOrder(command As Object)
    End Sub
End Class

Public Class ColorFormat
    Public Property RGB As Object
End Class

Public Class LineFormat
    Public Property Weight As Double
    Public ReadOnly Property ForeColor As New ColorFormat
End Class

Public Class FillFormat
    Public Property Visible As Object
    Public ReadOnly Property ForeColor As New ColorFormat
End Class

Public Class HPageBreaks
    Friend ReadOnly Rows As New List(Of Integer)

    Public Sub Add(before As Range)
        Rows.Add(before.R1 - 1)
    End Sub
End Class

Public Class PageSetup
    Public Property PaperSize As Object = 9
    Public Property Orientation As Object = 1
    Public Property LeftMargin As Double = 51
    Public Property RightMargin As Double = 51
    Public Property TopMargin As Double = 54
    Public Property BottomMargin As Double = 54
    Public Property HeaderMargin As Double = 22
    Public Property FooterMargin As Double = 22
    Public Property Zoom As Object = 100
    Public Property FitToPagesTall As Object
    Public Property FitToPagesWide As Object
    Public Property CenterHorizontally As Object = False
    Public Property CenterVertically As Object = False
    Public Property CenterHeader As String = ""
End Class
