' Stand-in for Musashi.RprtNET.PrintControl, the report control that program 2 prints its label
' through. Written from its callers in frmMain, with only the members they use: OpenFile reads a
' layout in this stand-in's own plain format, SetText and SetTableCellText change a named text or
' table cell, and PrintPage draws the whole layout, shifted by OffsetX and OffsetY.
'
' Layout file: UTF-8, one item a line, fields separated by tabs, coordinates in the Graphics'
' page units (1/100 inch on a printer page); other lines are ignored.
'   text   name   x   y   text
'   table  name   x   y   rows   rowHeight   columnWidth0   columnWidth1 ...
'   cell   table  row   column   text
Public Class PrintControl

    Public Property OffsetX As Single
    Public Property OffsetY As Single

    Private Class TextItem
        Public X, Y As Single
        Public Text As String
    End Class

    Private Class TableItem
        Public X, Y, RowHeight As Single
        Public ColumnWidths As Single()
        Public Cells As String(,)
    End Class

    Private ReadOnly texts As New Dictionary(Of String, TextItem)
    Private ReadOnly tables As New Dictionary(Of String, TableItem)

    Public Sub OpenFile(path As String)
        texts.Clear()
        tables.Clear()
        For Each line In IO.File.ReadAllLines(path, Text.Encoding.UTF8)
            Dim f = line.Split(ControlChars.Tab)
            Select Case f(0)
                Case "text"
                    texts(f(1)) = New TextItem With {.X = CSng(f(2)), .Y = CSng(f(3)), .Text = If(f.Length > 4, f(4), "")}
                Case "table"
                    Dim widths = f.Skip(6).Select(Function(w) CSng(w)).ToArray()
                    tables(f(1)) = New TableItem With {.X = CSng(f(2)), .Y = CSng(f(3)), .RowHeight = CSng(f(5)),
                                                       .ColumnWidths = widths, .Cells = New String(CInt(f(4)) - 1, widths.Length - 1) {}}
                Case "cell"
                    tables(f(1)).Cells(CInt(f(2)), CInt(f(3))) = If(f.Length > 4, f(4), "")
            End Select
        Next
    End Sub

    Public Sub SetText(name As String, text As String)
        texts(name).Text = text
    End Sub

    Public Sub SetTableCellText(name As String, row As Integer, column As Integer, text As String)
        tables(name).Cells(row, column) = text
    End Sub

    Public Sub PrintPage(g As Graphics)
        Using font As New Font(FontFamily.GenericSansSerif, 9)
            For Each item In texts.Values
                g.DrawString(item.Text, font, Brushes.Black, item.X + OffsetX, item.Y + OffsetY)
            Next
            For Each table In tables.Values
                For row = 0 To table.Cells.GetLength(0) - 1
                    Dim x = table.X + OffsetX
                    Dim y = table.Y + OffsetY + row * table.RowHeight
                    For column = 0 To table.ColumnWidths.Length - 1
                        Dim cell As New RectangleF(x, y, table.ColumnWidths(column), table.RowHeight)
                        g.DrawRectangle(Pens.Black, cell.X, cell.Y, cell.Width, cell.Height)
                        g.DrawString(table.Cells(row, column), font, Brushes.Black, cell)
                        x += cell.Width
                    Next
                Next
            Next
        End Using
    End Sub

End Class
