' Stand-in for the MSFlexGrid ActiveX control (MSFLXGRD.OCX through its interop assemblies
' AxMSFlexGridLib and MSFlexGridLib), which needs Windows and COM. A Windows Forms control that
' holds the cells and draws them itself, with the members, events and enums that the forms use.
' ColWidth, RowHeight and CellLeft/CellTop/CellWidth/CellHeight are in twips, 15 to a pixel.

Namespace Global.MSFlexGridLib

    Public Enum MergeCellsSettings
        flexMergeNever = 0
        flexMergeFree = 1
        flexMergeRestrictRows = 2
        flexMergeRestrictColumns = 3
        flexMergeRestrictAll = 4
    End Enum

End Namespace

Namespace Global.AxMSFlexGridLib

    Public Class DMSFlexGridEvents_KeyPressEvent
        Public keyAscii As Short
        Public Sub New(ByVal keyAscii As Short)
            Me.keyAscii = keyAscii
        End Sub
    End Class

    Public Delegate Sub DMSFlexGridEvents_KeyPressEventHandler(ByVal sender As Object, ByVal e As DMSFlexGridEvents_KeyPressEvent)

    ' The interop wrapper offers TextMatrix, ColWidth and RowHeight both as properties and as
    ' get_/set_ methods. A Visual Basic class can't declare both, so the methods and the grid's
    ' work live here and AxMSFlexGrid adds the properties.
    Public Class FlexGridCore
        Inherits System.Windows.Forms.Control
        Implements System.ComponentModel.ISupportInitialize

        Protected Const TWIPS As Integer = 15
        Private Const DEFAULT_COLWIDTH As Integer = 960
        Private Const DEFAULT_ROWHEIGHT As Integer = 240
        ' Alignment values: 0-2 left (top/centre/bottom), 3-5 centre, 6-8 right, 9 general.
        Private Const ALIGN_GENERAL As Short = 9

        Private Class CellInfo
            Public Text As String = ""
            Public BackColor As Color = Color.Empty
            Public Bold As Boolean
            Public Alignment As Short = -1
        End Class

        Private mCells As List(Of CellInfo())
        Private mColWidth As New List(Of Integer)
        Private mColAlign As New List(Of Short)
        Private mFixedAlign As New List(Of Short)
        Private mRowHeight As New List(Of Integer)
        Private mMergeRow As New List(Of Boolean)
        Private mCols As Integer
        Private mFixedRows As Integer
        Private mFixedCols As Integer
        Private mRow As Integer = 1
        Private mCol As Integer = 1
        Private mRowSel As Integer = 1
        Private mColSel As Integer = 1
        Private mTopRow As Integer = 1
        Private mLeftCol As Integer = 1
        Private mMergeCells As MSFlexGridLib.MergeCellsSettings = MSFlexGridLib.MergeCellsSettings.flexMergeNever
        Private mOcxState As System.Windows.Forms.AxHost.State
        Private mBoldFont As Font
        Private WithEvents VBar As VScrollBar
        Private WithEvents HBar As HScrollBar
        Private mSettingBars As Boolean

        Public Event EnterCell As EventHandler
        Public Event LeaveCell As EventHandler
        Public Event Scroll As EventHandler
        Public Event KeyPressEvent As DMSFlexGridEvents_KeyPressEventHandler

        Public Sub New()
            MyBase.New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.Selectable, True)
            DoubleBuffered = True
            BackColor = SystemColors.Window
            mCells = New List(Of CellInfo())
            VBar = New VScrollBar : VBar.TabStop = False : VBar.Visible = False
            HBar = New HScrollBar : HBar.TabStop = False : HBar.Visible = False
            Controls.Add(VBar) : Controls.Add(HBar)
            Rows = 2
            Cols = 2
            mFixedRows = 1 : mFixedCols = 1
            mRow = 1 : mCol = 1 : mRowSel = 1 : mColSel = 1 : mTopRow = 1 : mLeftCol = 1
        End Sub

#Region " Properties "

        ' Kept as given. The design-time settings that it carried can't be read from it (Mono's
        ' AxHost.State holds no data), so Rows, Cols, FixedRows and FixedCols start at 2, 2, 1, 1.
        Public Property OcxState() As System.Windows.Forms.AxHost.State
            Get
                Return mOcxState
            End Get
            Set(ByVal value As System.Windows.Forms.AxHost.State)
                mOcxState = value
            End Set
        End Property

        Public Property Rows() As Integer
            Get
                Return mCells.Count
            End Get
            Set(ByVal value As Integer)
                If value < 0 Then Throw GridError(380, "Invalid property value")
                While mCells.Count < value
                    mCells.Add(New CellInfo(mCols - 1) {})
                    mRowHeight.Add(-1) : mMergeRow.Add(False)
                End While
                If mCells.Count > value Then
                    mCells.RemoveRange(value, mCells.Count - value)
                    mRowHeight.RemoveRange(value, mRowHeight.Count - value)
                    mMergeRow.RemoveRange(value, mMergeRow.Count - value)
                End If
                If mFixedRows > value Then mFixedRows = value
                SizeChangedFix()
            End Set
        End Property

        Public Property Cols() As Integer
            Get
                Return mCols
            End Get
            Set(ByVal value As Integer)
                If value < 0 Then Throw GridError(380, "Invalid property value")
                For i As Integer = 0 To mCells.Count - 1
                    Dim a As CellInfo() = mCells(i)
                    ReDim Preserve a(value - 1)
                    mCells(i) = a
                Next
                While mColWidth.Count < value
                    mColWidth.Add(-1) : mColAlign.Add(ALIGN_GENERAL) : mFixedAlign.Add(-1)
                End While
                If mColWidth.Count > value Then
                    mColWidth.RemoveRange(value, mColWidth.Count - value)
                    mColAlign.RemoveRange(value, mColAlign.Count - value)
                    mFixedAlign.RemoveRange(value, mFixedAlign.Count - value)
                End If
                mCols = value
                If mFixedCols > value Then mFixedCols = value
                SizeChangedFix()
            End Set
        End Property

        Public Property FixedRows() As Integer
            Get
                Return mFixedRows
            End Get
            Set(ByVal value As Integer)
                If value < 0 Then Throw GridError(380, "Invalid property value")
                If value > Rows Then Rows = value
                mFixedRows = value
                SizeChangedFix()
            End Set
        End Property

        Public Property FixedCols() As Integer
            Get
                Return mFixedCols
            End Get
            Set(ByVal value As Integer)
                If value < 0 Then Throw GridError(380, "Invalid property value")
                If value > Cols Then Cols = value
                mFixedCols = value
                SizeChangedFix()
            End Set
        End Property

        Public Property Row() As Integer
            Get
                Return mRow
            End Get
            Set(ByVal value As Integer)
                If value < 0 OrElse value >= Rows Then Throw GridError(30009, "Invalid Row value")
                MoveTo(value, mCol)
            End Set
        End Property

        Public Property Col() As Integer
            Get
                Return mCol
            End Get
            Set(ByVal value As Integer)
                If value < 0 OrElse value >= Cols Then Throw GridError(30010, "Invalid Col value")
                MoveTo(mRow, value)
            End Set
        End Property

        Public Property RowSel() As Integer
            Get
                Return mRowSel
            End Get
            Set(ByVal value As Integer)
                If value < 0 OrElse value >= Rows Then Throw GridError(30009, "Invalid Row value")
                mRowSel = value : Invalidate()
            End Set
        End Property

        Public Property ColSel() As Integer
            Get
                Return mColSel
            End Get
            Set(ByVal value As Integer)
                If value < 0 OrElse value >= Cols Then Throw GridError(30010, "Invalid Col value")
                mColSel = value : Invalidate()
            End Set
        End Property

        ' First scrollable row shown below the fixed rows.
        Public Property TopRow() As Integer
            Get
                Return mTopRow
            End Get
            Set(ByVal value As Integer)
                If value < 0 OrElse value >= Rows Then Throw GridError(30009, "Invalid Row value")
                SetTopLeft(Math.Min(Math.Max(value, mFixedRows), MaxTopRow()), mLeftCol)
            End Set
        End Property

        ' The current cell's text.
        Public Overrides Property Text() As String
            Get
                If mCells Is Nothing OrElse mRow >= Rows OrElse mCol >= Cols Then Return ""
                Return get_TextMatrix(mRow, mCol)
            End Get
            Set(ByVal value As String)
                If mCells Is Nothing OrElse mRow >= Rows OrElse mCol >= Cols Then Return
                set_TextMatrix(mRow, mCol, value)
            End Set
        End Property

        Public Property CellBackColor() As Color
            Get
                Return CurrentCell(False).BackColor
            End Get
            Set(ByVal value As Color)
                CurrentCell(True).BackColor = value : Invalidate()
            End Set
        End Property

        Public Property CellFontBold() As Boolean
            Get
                Return CurrentCell(False).Bold
            End Get
            Set(ByVal value As Boolean)
                CurrentCell(True).Bold = value : Invalidate()
            End Set
        End Property

        Public Property CellAlignment() As Short
            Get
                Dim a As Short = CurrentCell(False).Alignment
                Return If(a < 0, mColAlign(mCol), a)
            End Get
            Set(ByVal value As Short)
                CurrentCell(True).Alignment = value : Invalidate()
            End Set
        End Property

        ' Position and size of the current cell relative to the control; reading them scrolls the
        ' cell into view (raising no Scroll event), so that a box placed from them lands on it.
        Public ReadOnly Property CellLeft() As Integer
            Get
                EnsureVisible(mRow, mCol, False)
                Return ColX(mCol) * TWIPS
            End Get
        End Property

        Public ReadOnly Property CellTop() As Integer
            Get
                EnsureVisible(mRow, mCol, False)
                Return RowY(mRow) * TWIPS
            End Get
        End Property

        Public ReadOnly Property CellWidth() As Integer
            Get
                EnsureVisible(mRow, mCol, False)
                Return ColPx(mCol) * TWIPS
            End Get
        End Property

        Public ReadOnly Property CellHeight() As Integer
            Get
                EnsureVisible(mRow, mCol, False)
                Return RowPx(mRow) * TWIPS
            End Get
        End Property

        Public Property MergeCells() As MSFlexGridLib.MergeCellsSettings
            Get
                Return mMergeCells
            End Get
            Set(ByVal value As MSFlexGridLib.MergeCellsSettings)
                mMergeCells = value : Invalidate()
            End Set
        End Property

        ' "|" separates columns, "<" "^" ">" align a column left, centre, right, and the part after
        ' ";" gives the texts of the fixed column's rows. Sets Cols (and Rows) to fit, the texts of
        ' row 0 and column widths from the texts.
        Public Property FormatString() As String
            Get
                Return mFormatString
            End Get
            Set(ByVal value As String)
                mFormatString = value
                If value Is Nothing Then value = ""
                Dim colPart As String = value, rowPart As String = Nothing
                Dim semi As Integer = value.IndexOf(";"c)
                If semi >= 0 Then colPart = value.Substring(0, semi) : rowPart = value.Substring(semi + 1)
                If colPart <> "" OrElse semi < 0 Then
                    Dim fields() As String = colPart.Split("|"c)
                    Cols = fields.Length
                    If Rows = 0 Then Rows = 1
                    For c As Integer = 0 To fields.Length - 1
                        Dim f As String = fields(c)
                        Dim al As Short = ALIGN_GENERAL
                        If f.Length > 0 Then
                            Select Case f.Chars(0)
                                Case "<"c : al = 1 : f = f.Substring(1)
                                Case "^"c : al = 4 : f = f.Substring(1)
                                Case ">"c : al = 7 : f = f.Substring(1)
                            End Select
                        End If
                        mColAlign(c) = al
                        mFixedAlign(c) = If(al = ALIGN_GENERAL, CShort(-1), al)
                        set_TextMatrix(0, c, f)
                        mColWidth(c) = (TextRenderer.MeasureText(f, Font).Width + 8) * TWIPS
                    Next
                End If
                If rowPart IsNot Nothing AndAlso Cols > 0 Then
                    Dim fields() As String = rowPart.Split("|"c)
                    If Rows < fields.Length Then Rows = fields.Length
                    For r As Integer = 0 To fields.Length - 1
                        If fields(r) <> "" OrElse r > 0 Then set_TextMatrix(r, 0, fields(r))
                    Next
                End If
                SizeChangedFix()
            End Set
        End Property
        Private mFormatString As String = ""

#End Region

#Region " Methods "

        Public Function get_TextMatrix(ByVal Row As Integer, ByVal Col As Integer) As String
            CheckCell(Row, Col)
            Dim c As CellInfo = mCells(Row)(Col)
            Return If(c Is Nothing, "", c.Text)
        End Function

        Public Sub set_TextMatrix(ByVal Row As Integer, ByVal Col As Integer, ByVal Value As String)
            CheckCell(Row, Col)
            GetCell(Row, Col, True).Text = If(Value, "")
            Invalidate()
        End Sub

        Public Function get_ColWidth(ByVal Col As Integer) As Integer
            If Col < 0 OrElse Col >= Cols Then Throw GridError(381, "Subscript out of range")
            Return If(mColWidth(Col) < 0, DEFAULT_COLWIDTH, mColWidth(Col))
        End Function

        Public Sub set_ColWidth(ByVal Col As Integer, ByVal Value As Integer)
            If Col = -1 Then
                For c As Integer = 0 To Cols - 1 : mColWidth(c) = Value : Next
            Else
                If Col < 0 OrElse Col >= Cols Then Throw GridError(381, "Subscript out of range")
                mColWidth(Col) = Value
            End If
            SizeChangedFix()
        End Sub

        Public Function get_RowHeight(ByVal Row As Integer) As Integer
            If Row < 0 OrElse Row >= Rows Then Throw GridError(381, "Subscript out of range")
            Return If(mRowHeight(Row) < 0, DEFAULT_ROWHEIGHT, mRowHeight(Row))
        End Function

        Public Sub set_RowHeight(ByVal Row As Integer, ByVal Value As Integer)
            If Row = -1 Then
                For r As Integer = 0 To Rows - 1 : mRowHeight(r) = Value : Next
            Else
                If Row < 0 OrElse Row >= Rows Then Throw GridError(381, "Subscript out of range")
                mRowHeight(Row) = Value
            End If
            SizeChangedFix()
        End Sub

        Public Function get_MergeRow(ByVal Row As Integer) As Boolean
            If Row < 0 OrElse Row >= Rows Then Throw GridError(381, "Subscript out of range")
            Return mMergeRow(Row)
        End Function

        Public Sub set_MergeRow(ByVal Row As Integer, ByVal Value As Boolean)
            If Row < 0 OrElse Row >= Rows Then Throw GridError(381, "Subscript out of range")
            mMergeRow(Row) = Value
            Invalidate()
        End Sub

        ' Empties every cell's text and format; Rows and Cols stay.
        Public Sub Clear()
            For r As Integer = 0 To mCells.Count - 1
                mCells(r) = New CellInfo(mCols - 1) {}
            Next
            Invalidate()
        End Sub

        ' Adds a row (at the end or at Index) whose cells take the tab-separated parts of Item.
        Public Sub AddItem(ByVal Item As String, Optional ByVal Index As Object = Nothing)
            Dim at As Integer = If(Index Is Nothing, Rows, CInt(Index))
            If at < 0 OrElse at > Rows Then Throw GridError(381, "Subscript out of range")
            mCells.Insert(at, New CellInfo(mCols - 1) {})
            mRowHeight.Insert(at, -1) : mMergeRow.Insert(at, False)
            Dim parts() As String = If(Item, "").Split(ControlChars.Tab)
            For c As Integer = 0 To Math.Min(parts.Length, mCols) - 1
                GetCell(at, c, True).Text = parts(c)
            Next
            SizeChangedFix()
        End Sub

        Public Sub RemoveItem(ByVal Index As Integer)
            If Index < 0 OrElse Index >= Rows Then Throw GridError(381, "Subscript out of range")
            If Index >= mFixedRows AndAlso Rows - mFixedRows <= 1 Then Throw GridError(30015, "Cannot remove last non-fixed row")
            mCells.RemoveAt(Index) : mRowHeight.RemoveAt(Index) : mMergeRow.RemoveAt(Index)
            SizeChangedFix()
        End Sub

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

#End Region

#Region " Cells and layout "

        Private Shared Function GridError(ByVal number As Integer, ByVal message As String) As Exception
            Return New System.Runtime.InteropServices.COMException(message, &H800A0000 Or number)
        End Function

        Private Sub CheckCell(ByVal r As Integer, ByVal c As Integer)
            If r < 0 OrElse r >= Rows OrElse c < 0 OrElse c >= Cols Then Throw GridError(381, "Subscript out of range")
        End Sub

        Private Function GetCell(ByVal r As Integer, ByVal c As Integer, ByVal create As Boolean) As CellInfo
            Dim ci As CellInfo = mCells(r)(c)
            If ci Is Nothing Then
                ci = New CellInfo
                If create Then mCells(r)(c) = ci
            End If
            Return ci
        End Function

        Private Function CurrentCell(ByVal create As Boolean) As CellInfo
            CheckCell(mRow, mCol)
            Return GetCell(mRow, mCol, create)
        End Function

        Private Function ColPx(ByVal c As Integer) As Integer
            Return Math.Max(get_ColWidth(c), 0) \ TWIPS
        End Function

        Private Function RowPx(ByVal r As Integer) As Integer
            Return Math.Max(get_RowHeight(r), 0) \ TWIPS
        End Function

        Private Function DataWidth() As Integer
            Return ClientSize.Width - If(VBar.Visible, VBar.Width, 0)
        End Function

        Private Function DataHeight() As Integer
            Return ClientSize.Height - If(HBar.Visible, HBar.Height, 0)
        End Function

        ' X of a column in pixels: fixed columns from 0, the others from LeftCol on (-1 when
        ' scrolled off to the left).
        Private Function ColX(ByVal c As Integer) As Integer
            Dim x As Integer = 0
            For i As Integer = 0 To Math.Min(c, mFixedCols) - 1 : x += ColPx(i) : Next
            If c < mFixedCols Then Return x
            If c < mLeftCol Then Return -1
            For i As Integer = mLeftCol To c - 1 : x += ColPx(i) : Next
            Return x
        End Function

        Private Function RowY(ByVal r As Integer) As Integer
            Dim y As Integer = 0
            For i As Integer = 0 To Math.Min(r, mFixedRows) - 1 : y += RowPx(i) : Next
            If r < mFixedRows Then Return y
            If r < mTopRow Then Return -1
            For i As Integer = mTopRow To r - 1 : y += RowPx(i) : Next
            Return y
        End Function

        Private Function FixedHeight() As Integer
            Dim y As Integer = 0
            For i As Integer = 0 To mFixedRows - 1 : y += RowPx(i) : Next
            Return y
        End Function

        Private Function FixedWidth() As Integer
            Dim x As Integer = 0
            For i As Integer = 0 To mFixedCols - 1 : x += ColPx(i) : Next
            Return x
        End Function

        ' Highest TopRow that still fills the view down to the last row.
        Private Function MaxTopRow() As Integer
            Dim room As Integer = DataHeight() - FixedHeight()
            Dim r As Integer = Rows - 1
            Dim used As Integer = 0
            While r >= mFixedRows
                used += RowPx(r)
                If used > room Then Exit While
                r -= 1
            End While
            Return Math.Max(Math.Min(r + 1, Rows - 1), mFixedRows)
        End Function

        Private Function MaxLeftCol() As Integer
            Dim room As Integer = DataWidth() - FixedWidth()
            Dim c As Integer = Cols - 1
            Dim used As Integer = 0
            While c >= mFixedCols
                used += ColPx(c)
                If used > room Then Exit While
                c -= 1
            End While
            Return Math.Max(Math.Min(c + 1, Cols - 1), mFixedCols)
        End Function

        ' After Rows/Cols/fixed counts or sizes change: keep the current cell and view in range.
        Private Sub SizeChangedFix()
            If mRow >= Rows Then mRow = Math.Max(Rows - 1, 0)
            If mCol >= Cols Then mCol = Math.Max(Cols - 1, 0)
            If mRowSel >= Rows Then mRowSel = mRow
            If mColSel >= Cols Then mColSel = mCol
            UpdateScrollBars()
            Invalidate()
        End Sub

        Private Sub UpdateScrollBars()
            If VBar Is Nothing OrElse HBar Is Nothing Then Return
            mSettingBars = True
            Dim totalH As Integer = 0, totalW As Integer = 0
            For r As Integer = 0 To Rows - 1 : totalH += RowPx(r) : Next
            For c As Integer = 0 To Cols - 1 : totalW += ColPx(c) : Next
            Dim needV As Boolean = False, needH As Boolean = False
            For pass As Integer = 1 To 2
                needV = totalH > ClientSize.Height - If(needH, HBar.Height, 0)
                needH = totalW > ClientSize.Width - If(needV, VBar.Width, 0)
            Next
            VBar.Visible = needV : HBar.Visible = needH
            VBar.SetBounds(ClientSize.Width - VBar.Width, 0, VBar.Width, ClientSize.Height - If(needH, HBar.Height, 0))
            HBar.SetBounds(0, ClientSize.Height - HBar.Height, ClientSize.Width - If(needV, VBar.Width, 0), HBar.Height)
            Dim maxTop As Integer = MaxTopRow(), maxLeft As Integer = MaxLeftCol()
            If mTopRow > maxTop Then mTopRow = maxTop
            If mTopRow < mFixedRows Then mTopRow = Math.Min(mFixedRows, Math.Max(Rows - 1, 0))
            If mLeftCol > maxLeft Then mLeftCol = maxLeft
            If mLeftCol < mFixedCols Then mLeftCol = Math.Min(mFixedCols, Math.Max(Cols - 1, 0))
            VBar.Minimum = 0 : VBar.LargeChange = 1 : VBar.SmallChange = 1
            VBar.Maximum = Math.Max(maxTop - mFixedRows, 0)
            VBar.Value = Math.Min(Math.Max(mTopRow - mFixedRows, 0), VBar.Maximum)
            HBar.Minimum = 0 : HBar.LargeChange = 1 : HBar.SmallChange = 1
            HBar.Maximum = Math.Max(maxLeft - mFixedCols, 0)
            HBar.Value = Math.Min(Math.Max(mLeftCol - mFixedCols, 0), HBar.Maximum)
            mSettingBars = False
        End Sub

        Private Sub SetTopLeft(ByVal top As Integer, ByVal left As Integer, Optional ByVal raise As Boolean = True)
            If top = mTopRow AndAlso left = mLeftCol Then Return
            mTopRow = top : mLeftCol = left
            UpdateScrollBars()
            Invalidate()
            If raise Then RaiseEvent Scroll(Me, EventArgs.Empty)
        End Sub

        ' Scrolls so that cell (r, c) is inside the view; raise is False when reading a cell's
        ' position scrolls, so that a box placed from it is not hidden by a Scroll handler.
        Private Sub EnsureVisible(ByVal r As Integer, ByVal c As Integer, Optional ByVal raise As Boolean = True)
            Dim top As Integer = mTopRow, left As Integer = mLeftCol
            If r >= mFixedRows Then
                If r < top Then top = r
                Dim room As Integer = DataHeight() - FixedHeight()
                Dim used As Integer = 0
                For i As Integer = top To r : used += RowPx(i) : Next
                While used > room AndAlso top < r
                    used -= RowPx(top) : top += 1
                End While
            End If
            If c >= mFixedCols Then
                If c < left Then left = c
                Dim room As Integer = DataWidth() - FixedWidth()
                Dim used As Integer = 0
                For i As Integer = left To c : used += ColPx(i) : Next
                While used > room AndAlso left < c
                    used -= ColPx(left) : left += 1
                End While
            End If
            SetTopLeft(top, left, raise)
        End Sub

        ' Moves the current cell as MSFlexGrid does: LeaveCell, the move, EnterCell; the selection
        ' shrinks to the new cell. A move by the user scrolls the new cell into view before
        ' EnterCell, so that a box placed over it there stays.
        Private Sub MoveTo(ByVal r As Integer, ByVal c As Integer, Optional ByVal byUser As Boolean = False)
            mRowSel = r : mColSel = c
            If r <> mRow OrElse c <> mCol Then
                RaiseEvent LeaveCell(Me, EventArgs.Empty)
                If byUser Then EnsureVisible(r, c)
                mRow = r : mCol = c
                mRowSel = r : mColSel = c
                RaiseEvent EnterCell(Me, EventArgs.Empty)
            End If
            Invalidate()
        End Sub

        Private Sub UserMoveTo(ByVal r As Integer, ByVal c As Integer)
            r = Math.Max(Math.Min(r, Rows - 1), mFixedRows)
            c = Math.Max(Math.Min(c, Cols - 1), mFixedCols)
            If r >= Rows OrElse c >= Cols Then Return
            MoveTo(r, c, True)
            EnsureVisible(mRow, mCol)
        End Sub

        Private Function HitTest(ByVal p As Point, ByRef r As Integer, ByRef c As Integer) As Boolean
            r = -1 : c = -1
            Dim y As Integer = 0
            For i As Integer = 0 To Rows - 1
                If i >= mFixedRows AndAlso i < mTopRow Then Continue For
                If p.Y >= y AndAlso p.Y < y + RowPx(i) Then r = i : Exit For
                y += RowPx(i)
                If y > DataHeight() Then Exit For
            Next
            Dim x As Integer = 0
            For i As Integer = 0 To Cols - 1
                If i >= mFixedCols AndAlso i < mLeftCol Then Continue For
                If p.X >= x AndAlso p.X < x + ColPx(i) Then c = i : Exit For
                x += ColPx(i)
                If x > DataWidth() Then Exit For
            Next
            Return r >= 0 AndAlso c >= 0
        End Function

#End Region

#Region " Drawing, mouse and keys "

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim g As Graphics = e.Graphics
            g.Clear(SystemColors.AppWorkspace)
            If mCells Is Nothing Then Return
            Dim dataW As Integer = DataWidth(), dataH As Integer = DataHeight()
            If mBoldFont Is Nothing OrElse Not mBoldFont.FontFamily.Equals(Font.FontFamily) OrElse mBoldFont.Size <> Font.Size Then
                mBoldFont = New Font(Font, FontStyle.Bold)
            End If
            Dim r1 As Integer = Math.Min(mRow, mRowSel), r2 As Integer = Math.Max(mRow, mRowSel)
            Dim c1 As Integer = Math.Min(mCol, mColSel), c2 As Integer = Math.Max(mCol, mColSel)
            Using linePen As New Pen(SystemColors.ControlDark), fixedPen As New Pen(SystemColors.ControlDarkDark)
                Dim y As Integer = 0
                For r As Integer = 0 To Rows - 1
                    If r >= mFixedRows AndAlso r < mTopRow Then Continue For
                    If y >= dataH Then Exit For
                    Dim h As Integer = RowPx(r)
                    If h > 0 Then
                        Dim merge As Boolean = mMergeCells <> MSFlexGridLib.MergeCellsSettings.flexMergeNever AndAlso mMergeRow(r)
                        Dim x As Integer = 0
                        Dim c As Integer = 0
                        While c < Cols AndAlso x < dataW
                            If c >= mFixedCols AndAlso c < mLeftCol Then c = mLeftCol : Continue While
                            Dim w As Integer = ColPx(c)
                            Dim last As Integer = c
                            Dim cell As CellInfo = GetCell(r, c, False)
                            If merge AndAlso cell.Text <> "" Then
                                While last + 1 < Cols AndAlso (last + 1 < mFixedCols) = (c < mFixedCols) AndAlso get_TextMatrix(r, last + 1) = cell.Text
                                    last += 1 : w += ColPx(last)
                                End While
                            End If
                            If w > 0 Then
                                Dim fixedCell As Boolean = r < mFixedRows OrElse c < mFixedCols
                                Dim rc As New Rectangle(x, y, w, h)
                                Dim back As Color
                                Dim fore As Color = ForeColor
                                If Not cell.BackColor.IsEmpty Then
                                    back = cell.BackColor
                                ElseIf fixedCell Then
                                    back = SystemColors.Control
                                ElseIf r >= r1 AndAlso r <= r2 AndAlso c >= c1 AndAlso c <= c2 AndAlso Not (r = mRow AndAlso c = mCol) Then
                                    back = SystemColors.Highlight : fore = SystemColors.HighlightText
                                Else
                                    back = BackColor
                                End If
                                Using b As New SolidBrush(back)
                                    g.FillRectangle(b, rc)
                                End Using
                                Dim al As Short = cell.Alignment
                                If al < 0 Then al = If(fixedCell AndAlso r < mFixedRows AndAlso mFixedAlign(c) >= 0, mFixedAlign(c), mColAlign(c))
                                DrawCellText(g, cell.Text, If(cell.Bold, mBoldFont, Font), fore, rc, al)
                                g.DrawLine(If(fixedCell, fixedPen, linePen), rc.Right - 1, rc.Top, rc.Right - 1, rc.Bottom - 1)
                                g.DrawLine(If(fixedCell, fixedPen, linePen), rc.Left, rc.Bottom - 1, rc.Right - 1, rc.Bottom - 1)
                                If r = mRow AndAlso mCol >= c AndAlso mCol <= last AndAlso Not fixedCell Then
                                    ControlPaint.DrawFocusRectangle(g, New Rectangle(rc.X + 1, rc.Y + 1, rc.Width - 3, rc.Height - 3))
                                End If
                            End If
                            x += w
                            c = last + 1
                        End While
                    End If
                    y += h
                Next
            End Using
            ControlPaint.DrawBorder(g, ClientRectangle, SystemColors.ControlDarkDark, ButtonBorderStyle.Solid)
        End Sub

        Private Sub DrawCellText(ByVal g As Graphics, ByVal s As String, ByVal f As Font, ByVal fore As Color, ByVal rc As Rectangle, ByVal al As Short)
            If s = "" Then Return
            ' A row made tall enough for two lines (the forms' header rows) wraps its text.
            Using sf As New StringFormat(If(rc.Height >= 2 * f.Height + 2, CType(0, StringFormatFlags), StringFormatFlags.NoWrap))
                sf.Trimming = StringTrimming.None
                If al = ALIGN_GENERAL OrElse al < 0 OrElse al > 8 Then
                    sf.Alignment = If(IsNumeric(s), StringAlignment.Far, StringAlignment.Near)
                    sf.LineAlignment = StringAlignment.Center
                Else
                    sf.Alignment = CType(al \ 3, StringAlignment)
                    sf.LineAlignment = CType(al Mod 3, StringAlignment)
                End If
                Using b As New SolidBrush(fore)
                    g.DrawString(s, f, b, New RectangleF(rc.X + 2, rc.Y + 1, rc.Width - 4, rc.Height - 2), sf)
                End Using
            End Using
        End Sub

        Protected Overrides Sub OnResize(ByVal e As EventArgs)
            MyBase.OnResize(e)
            If mCells IsNot Nothing Then UpdateScrollBars()
        End Sub

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            Focus()
            Dim r, c As Integer
            If e.Button = MouseButtons.Left AndAlso HitTest(e.Location, r, c) AndAlso r >= mFixedRows AndAlso c >= mFixedCols Then
                UserMoveTo(r, c)
            End If
        End Sub

        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            Dim r, c As Integer
            If e.Button = MouseButtons.Left AndAlso HitTest(e.Location, r, c) AndAlso r >= mFixedRows AndAlso c >= mFixedCols Then
                If r <> mRowSel OrElse c <> mColSel Then mRowSel = r : mColSel = c : Invalidate()
            End If
        End Sub

        Protected Overrides Sub OnMouseWheel(ByVal e As MouseEventArgs)
            MyBase.OnMouseWheel(e)
            Dim t As Integer = Math.Min(Math.Max(mTopRow - Math.Sign(e.Delta) * 3, mFixedRows), MaxTopRow())
            If t < Rows Then SetTopLeft(t, mLeftCol)
        End Sub

        Protected Overrides Function IsInputKey(ByVal keyData As Keys) As Boolean
            Select Case keyData And Keys.KeyCode
                Case Keys.Up, Keys.Down, Keys.Left, Keys.Right, Keys.Home, Keys.End, Keys.PageUp, Keys.PageDown
                    Return True
            End Select
            Return MyBase.IsInputKey(keyData)
        End Function

        Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If e.Handled Then Return
            Dim page As Integer = Math.Max((DataHeight() - FixedHeight()) \ Math.Max(RowPx(Math.Min(mRow, Rows - 1)), 1), 1)
            Select Case e.KeyCode
                Case Keys.Up : UserMoveTo(mRow - 1, mCol)
                Case Keys.Down : UserMoveTo(mRow + 1, mCol)
                Case Keys.Left : UserMoveTo(mRow, mCol - 1)
                Case Keys.Right : UserMoveTo(mRow, mCol + 1)
                Case Keys.PageUp : UserMoveTo(mRow - page, mCol)
                Case Keys.PageDown : UserMoveTo(mRow + page, mCol)
                Case Keys.Home : UserMoveTo(If(e.Control, mFixedRows, mRow), mFixedCols)
                Case Keys.End : UserMoveTo(If(e.Control, Rows - 1, mRow), Cols - 1)
                Case Else : Return
            End Select
            e.Handled = True
        End Sub

        Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
            MyBase.OnKeyPress(e)
            Dim args As New DMSFlexGridEvents_KeyPressEvent(CShort(AscW(e.KeyChar)))
            RaiseEvent KeyPressEvent(Me, args)
            If args.keyAscii = 0 Then e.Handled = True Else e.KeyChar = ChrW(args.keyAscii)
        End Sub

        Protected Overrides Sub OnGotFocus(ByVal e As EventArgs)
            MyBase.OnGotFocus(e)
            Invalidate()
        End Sub

        Protected Overrides Sub OnLostFocus(ByVal e As EventArgs)
            MyBase.OnLostFocus(e)
            Invalidate()
        End Sub

        Private Sub VBar_Scroll(ByVal sender As Object, ByVal e As ScrollEventArgs) Handles VBar.Scroll
            If mSettingBars Then Return
            SetTopLeft(Math.Min(e.NewValue + mFixedRows, MaxTopRow()), mLeftCol)
        End Sub

        Private Sub HBar_Scroll(ByVal sender As Object, ByVal e As ScrollEventArgs) Handles HBar.Scroll
            If mSettingBars Then Return
            SetTopLeft(mTopRow, Math.Min(e.NewValue + mFixedCols, MaxLeftCol()))
        End Sub

#End Region

    End Class

    Public Class AxMSFlexGrid
        Inherits FlexGridCore

        Public Shadows Property TextMatrix(ByVal Row As Integer, ByVal Col As Integer) As String
            Get
                Return get_TextMatrix(Row, Col)
            End Get
            Set(ByVal value As String)
                set_TextMatrix(Row, Col, value)
            End Set
        End Property

        Public Shadows Property ColWidth(ByVal Col As Integer) As Integer
            Get
                Return get_ColWidth(Col)
            End Get
            Set(ByVal value As Integer)
                set_ColWidth(Col, value)
            End Set
        End Property

        Public Shadows Property RowHeight(ByVal Row As Integer) As Integer
            Get
                Return get_RowHeight(Row)
            End Get
            Set(ByVal value As Integer)
                set_RowHeight(Row, value)
            End Set
        End Property

        Public Shadows Property MergeRow(ByVal Row As Integer) As Boolean
            Get
                Return get_MergeRow(Row)
            End Get
            Set(ByVal value As Boolean)
                set_MergeRow(Row, value)
            End Set
        End Property

    End Class

End Namespace
