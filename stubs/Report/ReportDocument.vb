' Stand-in for the product's report definitions and report engine: the .rpt-style layouts
' (repKhcgww, repKhcgww1 … repKhcgww4) are not in the source, so every report is laid out the
' same way here: title, company header lines, master fields as "label: value" pairs, then the
' detail table with its column headers, paged on a PrintDocument and shown in the print preview,
' from which it prints.
Public Class ReportDocument
    Inherits PrintDocument

    Public Property Title As String = ""
    Public ReadOnly Property Header As New List(Of String)
    Public ReadOnly Property Fields As New List(Of KeyValuePair(Of String, String))
    Public ReadOnly Property Columns As New List(Of String)
    Public ReadOnly Property Rows As New List(Of String())
    ''' <summary>Every text the last rendering put on the pages, in order (table rows tab-joined).</summary>
    Public ReadOnly Property Lines As New List(Of String)
    ''' <summary>The document most recently handed to ShowPreview.</summary>
    Public Shared Property Last As ReportDocument

    ' A font with Chinese glyphs: WenQuanYi under Mono (fonts-wqy-zenhei), SimSun on Windows.
    Private Shared ReadOnly Fam As String = If(Array.Exists(FontFamily.Families, Function(f) f.Name = "WenQuanYi Zen Hei"), "WenQuanYi Zen Hei", "SimSun")
    Private ReadOnly fTitle As New Font(Fam, 16, FontStyle.Bold)
    Private ReadOnly fText As New Font(Fam, 9)
    Private fCell, fHead As Font
    Private nextRow, pageNo As Integer
    Private colW As Single()

    Public Sub AddField(label As String, value As String)
        Fields.Add(New KeyValuePair(Of String, String)(label, value))
    End Sub

    ''' <summary>Shows the document in WinForms' print preview; its print button prints it.</summary>
    Public Sub ShowPreview(Optional owner As IWin32Window = Nothing)
        Last = Me
        DocumentName = Title
        If Not PrinterSettings.IsValid Then
            MessageBox.Show("没有安装打印机，无法预览和打印。", Title) : Exit Sub
        End If
        Using dlg As New PrintPreviewDialog()
            dlg.Document = Me
            dlg.Text = Title
            dlg.Width = 1000 : dlg.Height = 760
            dlg.PrintPreviewControl.Zoom = 0.75
            ' Mono's preview toolbar only writes "do print here" for its print button (Tag 0).
            If Type.GetType("Mono.Runtime") IsNot Nothing Then
                For Each tb As ToolBar In dlg.Controls.OfType(Of ToolBar)() : AddHandler tb.ButtonClick, AddressOf PrintButton_Click : Next
            End If
            dlg.ShowDialog(owner)
        End Using
    End Sub

    Private Sub PrintButton_Click(sender As Object, e As ToolBarButtonClickEventArgs)
        If Not (TypeOf e.Button.Tag Is Integer AndAlso CInt(e.Button.Tag) = 0) Then Exit Sub
        Dim pc As PrintController = PrintController
        PrintController = New StandardPrintController
        Try
            Print()
        Finally
            PrintController = pc
        End Try
    End Sub

    Protected Overrides Sub OnBeginPrint(e As PrintEventArgs)
        MyBase.OnBeginPrint(e)
        nextRow = 0 : pageNo = 0 : colW = Nothing
        Lines.Clear()
    End Sub

    ' Text cut to the width w.
    Private Sub Put(g As Graphics, s As String, f As Font, x As Single, y As Single, w As Single)
        Do While s.Length > 0 AndAlso g.MeasureString(s, f).Width > w
            s = s.Substring(0, s.Length - 1)
        Loop
        g.DrawString(s, f, Brushes.Black, x, y)
    End Sub

    Private Sub PutCentered(g As Graphics, s As String, f As Font, m As Rectangle, ByRef y As Single)
        g.DrawString(s, f, Brushes.Black, m.Left + (m.Width - g.MeasureString(s, f).Width) / 2, y)
        y += f.GetHeight(g) + 2 : Lines.Add(s)
    End Sub

    ' Each page is laid out on a 200 dpi bitmap that is then drawn on the page: Mono's printer
    ' surface places text in other units than lines, so nothing but the image goes to it.
    Protected Overrides Sub OnPrintPage(e As PrintPageEventArgs)
        MyBase.OnPrintPage(e)
        Dim p As Rectangle = e.PageBounds
        Using bmp As New Bitmap(p.Width * 2, p.Height * 2)
            Using g As Graphics = Graphics.FromImage(bmp)
                g.Clear(Color.White)
                g.PageUnit = GraphicsUnit.Pixel
                g.ScaleTransform(2, 2)              ' layout in 1/100 inch, as the page bounds
                g.TextRenderingHint = Text.TextRenderingHint.AntiAlias
                DrawPage(g, e.MarginBounds)
            End Using
            e.Graphics.DrawImage(bmp, p)
        End Using
        e.HasMorePages = nextRow < Rows.Count
    End Sub

    Private Sub DrawPage(g As Graphics, m As Rectangle)
        Dim y As Single = m.Top, x As Single, i As Integer
        pageNo += 1
        If pageNo = 1 Then
            PutCentered(g, Title, fTitle, m, y)
            For Each h As String In Header : PutCentered(g, h, fText, m, y) : Next
            y += 8
            ' Master fields, three pairs to a line.
            Dim w As Single = m.Width / 3
            For i = 0 To Fields.Count - 1
                Dim s As String = Fields(i).Key & ": " & Fields(i).Value
                Put(g, s, fText, m.Left + (i Mod 3) * w, y, w - 6) : Lines.Add(s)
                If i Mod 3 = 2 Or i = Fields.Count - 1 Then y += fText.GetHeight(g) + 3
            Next
            y += 8
        End If
        If Columns.Count > 0 Then
            ' Column widths follow the longest text of each column; a table wider than the page is
            ' shrunk to fit, its font with it (Mono's preview has no landscape pages).
            If colW Is Nothing Then
                fCell = New Font(Fam, 8) : fHead = New Font(Fam, 8, FontStyle.Bold)
                colW = New Single(Columns.Count - 1) {}
                For i = 0 To Columns.Count - 1
                    colW(i) = g.MeasureString(Columns(i), fHead).Width + 6
                    For Each r As String() In Rows
                        If i < r.Length Then colW(i) = Math.Max(colW(i), g.MeasureString(r(i), fCell).Width + 6)
                    Next
                Next
                Dim k As Single = Math.Min(1, m.Width / colW.Sum)
                For i = 0 To colW.Length - 1 : colW(i) *= k : Next
                If k < 1 Then fCell = New Font(Fam, 8 * k) : fHead = New Font(Fam, 8 * k, FontStyle.Bold)
            End If
            Dim rh As Single = fCell.GetHeight(g) + 5
            DrawRow(g, Columns.ToArray, fHead, m.Left, y, rh)
            y += rh
            Do While nextRow < Rows.Count AndAlso y + rh <= m.Bottom
                DrawRow(g, Rows(nextRow), fCell, m.Left, y, rh)
                y += rh : nextRow += 1
            Loop
        End If
        Put(g, "- " & pageNo & " -", fText, m.Left + m.Width / 2 - 15, m.Bottom + 6, 60)
    End Sub

    Private Sub DrawRow(g As Graphics, cells As String(), f As Font, x As Single, y As Single, rh As Single)
        For i As Integer = 0 To colW.Length - 1
            g.DrawRectangle(Pens.Black, x, y, colW(i), rh)
            If i < cells.Length Then Put(g, cells(i), f, x + 2, y + 2, colW(i) - 3)
            x += colW(i)
        Next
        Lines.Add(String.Join(vbTab, cells))
    End Sub
End Class
