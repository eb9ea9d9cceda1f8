' Stand-in for Microsoft Excel driven through its COM interop (Microsoft.Office.Interop.Excel), which
' can't be had here: the "Send In MS-Excel" exports and the developer panel's import.
' It keeps the values written to the cells of each sheet. When the application is shown
' (Visible = True), every sheet of its open workbooks is written out as a CSV file in
' Application.OutputFolder (the temp folder's BriraTo-Excel), named "<Caption> - <sheet>.csv";
' Application.SavedFiles lists the files written, the newest last. Workbooks.Open reads such a CSV
' file back (a Windows path like C:\Name.xls is taken from the root folder: /Name.xls).
' Formatting (fonts, borders, widths, merging, alignment) is accepted and not kept, except the
' number format, which the CSV shows.
Imports System.Globalization
Imports System.IO

Namespace Global.Microsoft.Office.Interop.Excel

    Public Enum XlLineStyle
        xlContinuous = 1
    End Enum

    Public Enum Constants
        xlRight = -4152
        xlCenter = -4108
    End Enum

    Public Class Application
        Private ReadOnly mWorkbooks As New Workbooks(Me)
        Private mVisible As Boolean

        Public Property Caption As String = "Microsoft Excel"

        Public Shared ReadOnly Property OutputFolder As String
            Get
                Return Path.Combine(Path.GetTempPath(), "BriraTo-Excel")
            End Get
        End Property

        Public Shared ReadOnly Property SavedFiles As New List(Of String)

        Public ReadOnly Property Workbooks As Workbooks
            Get
                Return mWorkbooks
            End Get
        End Property

        Public ReadOnly Property Worksheets As Sheets
            Get
                If mWorkbooks.Active Is Nothing Then Return Nothing
                Return mWorkbooks.Active.Worksheets
            End Get
        End Property

        Public ReadOnly Property Cells As Range
            Get
                If mWorkbooks.Active Is Nothing Then Return Nothing
                Return mWorkbooks.Active.Worksheets.Active.Cells
            End Get
        End Property

        Public Property Visible As Boolean
            Get
                Return mVisible
            End Get
            Set(ByVal value As Boolean)
                mVisible = value
                If value Then WriteSheets()
            End Set
        End Property

        Public Property DisplayAlerts As Boolean = True

        ' Quitting closes every open workbook without writing it out.
        Public Sub Quit()
            mWorkbooks.List.Clear()
            mWorkbooks.Active = Nothing
            mVisible = False
        End Sub

        Private Sub WriteSheets()
            Directory.CreateDirectory(OutputFolder)
            Dim baseName As String = Caption
            For Each c As Char In Path.GetInvalidFileNameChars()
                baseName = baseName.Replace(c, "_"c)
            Next
            For Each book As Workbook In mWorkbooks.List
                For Each sheet As Worksheet In book.Worksheets.List
                    Dim file As String = Path.Combine(OutputFolder, baseName & " - " & sheet.Name & ".csv")
                    System.IO.File.WriteAllText(file, sheet.ToCsv())
                    SavedFiles.Add(file)
                Next
            Next
        End Sub
    End Class

    ' The interop's class behind the Application interface; New Excel.ApplicationClass starts Excel too.
    Public Class ApplicationClass
        Inherits Application
    End Class

    Public Class Workbooks
        Private ReadOnly mApplication As Application
        Friend ReadOnly List As New List(Of Workbook)
        Friend Active As Workbook

        Friend Sub New(ByVal owner As Application)
            mApplication = owner
        End Sub

        Public Function Add() As Workbook
            Active = New Workbook("Book" & (List.Count + 1))
            Active.Worksheets.Add()
            List.Add(Active)
            Return Active
        End Function

        Public Function Open(ByVal Filename As String) As Workbook
            Dim file As String = Filename
            If Not System.IO.File.Exists(file) Then
                file = Filename.Replace("\", "/")
                If file.Length >= 2 AndAlso file(1) = ":"c Then file = file.Substring(2)
                While file.Contains("//")
                    file = file.Replace("//", "/")
                End While
            End If
            Active = New Workbook(Path.GetFileName(file))
            Dim sheet As Worksheet = Active.Worksheets.Add()
            sheet.Name = Path.GetFileNameWithoutExtension(file)
            ' Fields are split at commas and rows at line ends, outside double quotes ("" stands for one).
            Dim text As String = System.IO.File.ReadAllText(file)
            Dim row As Integer = 1, col As Integer = 1, quoted As Boolean = False
            Dim field As New System.Text.StringBuilder
            For i As Integer = 0 To text.Length
                Dim ch As Char = If(i < text.Length, text(i), ControlChars.Lf)
                If quoted AndAlso ch = """"c AndAlso i + 1 < text.Length AndAlso text(i + 1) = """"c Then
                    field.Append(ch)
                    i += 1
                ElseIf ch = """"c Then
                    quoted = Not quoted
                ElseIf Not quoted AndAlso (ch = ","c OrElse ch = ControlChars.Lf) Then
                    If field.Length > 0 Then sheet.SetValue(row, col, field.ToString())
                    field.Clear()
                    If ch = ","c Then
                        col += 1
                    ElseIf i < text.Length Then
                        row += 1
                        col = 1
                    End If
                ElseIf quoted OrElse ch <> ControlChars.Cr Then
                    field.Append(ch)
                End If
            Next
            List.Add(Active)
            Return Active
        End Function

        Public Sub Close()
            List.Clear()
            Active = Nothing
        End Sub
    End Class

    Public Class Workbook
        Public ReadOnly Property Name As String
        Public ReadOnly Property Worksheets As New Sheets

        Friend Sub New(ByVal bookName As String)
            Name = bookName
        End Sub
    End Class

    Public Class Sheets
        Friend ReadOnly List As New List(Of Worksheet)
        Friend Active As Worksheet

        ' As in Excel, the new sheet goes before the active one and becomes the active sheet.
        Public Function Add() As Worksheet
            Dim sheet As New Worksheet("Sheet" & (List.Count + 1))
            If Active Is Nothing Then
                List.Add(sheet)
            Else
                List.Insert(List.IndexOf(Active), sheet)
            End If
            Active = sheet
            Return sheet
        End Function
    End Class

    Public Class Worksheet
        Private ReadOnly mValues As New Dictionary(Of Point, Object)
        Private ReadOnly mFormats As New Dictionary(Of Point, String)

        Public Property Name As String

        Friend Sub New(ByVal sheetName As String)
            Name = sheetName
        End Sub

        Public ReadOnly Property Cells As Range
            Get
                Return New Range(Me, 1, 1, 1048576, 16384)
            End Get
        End Property

        Friend Function GetValue(ByVal row As Integer, ByVal col As Integer) As Object
            Dim v As Object = Nothing
            mValues.TryGetValue(New Point(col, row), v)
            Return v
        End Function

        ' A leading apostrophe marks text in Excel and is not part of the value.
        Friend Sub SetValue(ByVal row As Integer, ByVal col As Integer, ByVal v As Object)
            If TypeOf v Is String AndAlso CStr(v).StartsWith("'") Then v = CStr(v).Substring(1)
            If v Is Nothing OrElse (TypeOf v Is String AndAlso CStr(v) = "") Then
                mValues.Remove(New Point(col, row))
            Else
                mValues(New Point(col, row)) = v
            End If
        End Sub

        Friend Sub SetFormat(ByVal row As Integer, ByVal col As Integer, ByVal fmt As String)
            mFormats(New Point(col, row)) = fmt
        End Sub

        Friend Function GetFormat(ByVal row As Integer, ByVal col As Integer) As String
            Dim fmt As String = Nothing
            mFormats.TryGetValue(New Point(col, row), fmt)
            Return fmt
        End Function

        ' The cells from A1 to the last used row and column, each shown as Excel shows it.
        Friend Function ToCsv() As String
            Dim lastRow As Integer = 0, lastCol As Integer = 0
            For Each p As Point In mValues.Keys
                lastRow = Math.Max(lastRow, p.Y)
                lastCol = Math.Max(lastCol, p.X)
            Next
            Dim sb As New System.Text.StringBuilder
            For r As Integer = 1 To lastRow
                For c As Integer = 1 To lastCol
                    If c > 1 Then sb.Append(",")
                    Dim text As String = Shown(r, c)
                    If text.IndexOfAny({","c, """"c, ControlChars.Cr, ControlChars.Lf}) >= 0 Then
                        text = """" & text.Replace("""", """""") & """"
                    End If
                    sb.Append(text)
                Next
                sb.Append(ControlChars.CrLf)
            Next
            Return sb.ToString()
        End Function

        Private Function Shown(ByVal row As Integer, ByVal col As Integer) As String
            Dim v As Object = GetValue(row, col)
            If v Is Nothing Then Return ""
            Dim fmt As String = GetFormat(row, col)
            If fmt IsNot Nothing AndAlso IsNumeric(v) AndAlso Not TypeOf v Is String Then Return Format(v, fmt)
            Return Convert.ToString(v, CultureInfo.InvariantCulture)
        End Function
    End Class

    Public Class Range
        Private ReadOnly mSheet As Worksheet
        Private ReadOnly mRow1, mCol1, mRow2, mCol2 As Integer

        Friend Sub New(ByVal sheet As Worksheet, ByVal row1 As Integer, ByVal col1 As Integer, ByVal row2 As Integer, ByVal col2 As Integer)
            mSheet = sheet
            mRow1 = row1
            mCol1 = col1
            mRow2 = row2
            mCol2 = col2
        End Sub

        ' An address such as "B4" or "A1:H1", taken relative to this range's first cell.
        Public ReadOnly Property Range(ByVal Cell1 As String) As Range
            Get
                Dim parts As String() = Cell1.Split(":"c)
                Dim r1, c1, r2, c2 As Integer
                ParseCell(parts(0), r1, c1)
                If parts.Length > 1 Then ParseCell(parts(1), r2, c2) Else r2 = r1 : c2 = c1
                Return New Range(mSheet, mRow1 + Math.Min(r1, r2) - 1, mCol1 + Math.Min(c1, c2) - 1,
                                 mRow1 + Math.Max(r1, r2) - 1, mCol1 + Math.Max(c1, c2) - 1)
            End Get
        End Property

        Private Shared Sub ParseCell(ByVal address As String, ByRef row As Integer, ByRef col As Integer)
            Dim s As String = address.Trim().Replace("$", "").ToUpperInvariant()
            Dim i As Integer = 0
            col = 0
            While i < s.Length AndAlso s(i) >= "A"c AndAlso s(i) <= "Z"c
                col = col * 26 + (AscW(s(i)) - AscW("A"c) + 1)
                i += 1
            End While
            If col = 0 OrElse i = s.Length OrElse Not Integer.TryParse(s.Substring(i), row) OrElse row < 1 Then
                Throw New ArgumentException("Bad cell address: " & address)
            End If
        End Sub

        Public Property Value As Object
            Get
                Return mSheet.GetValue(mRow1, mCol1)
            End Get
            Set(ByVal v As Object)
                For r As Integer = mRow1 To mRow2
                    For c As Integer = mCol1 To mCol2
                        mSheet.SetValue(r, c, v)
                    Next
                Next
            End Set
        End Property

        Public Property NumberFormat As Object
            Get
                Return mSheet.GetFormat(mRow1, mCol1)
            End Get
            Set(ByVal fmt As Object)
                For r As Integer = mRow1 To mRow2
                    For c As Integer = mCol1 To mCol2
                        mSheet.SetFormat(r, c, CStr(fmt))
                    Next
                Next
            End Set
        End Property

        Public Sub Merge()
        End Sub

        Public ReadOnly Property Font As New Font
        Public ReadOnly Property Borders As New Borders
        Public Property HorizontalAlignment As Object
        Public Property ColumnWidth As Object
        Public Property RowHeight As Object
        Public Property Orientation As Object
        Public Property WrapText As Object
    End Class

    Public Class Font
        Public Property Size As Object
        Public Property Bold As Object
    End Class

    Public Class Borders
        Public Property LineStyle As Object
    End Class

End Namespace
