''' <summary>
''' Shows and prints a yearly G.P.F. register for one employee under a chosen rule. The register has
''' three parts: a month-by-month grid, a one-row footer grid and an annual summary of balances and
''' interest. SetGrid and SetGrid1 build the grid columns from the rule's head settings and the
''' twelve month rows from the year. When the employee or year changes, PrintDetails, FillGrid,
''' FillGrid1 and CalculateAnnualSummary load the values. Only columns marked "&lt;Blank Head&gt;"
''' can be edited, through overlay text boxes, and SaveData replaces their stored values in one
''' transaction. Printing runs through PD_PrintPage, which keeps its row and position in shared
''' fields so each page call resumes where the last one stopped.
''' </summary>
Public Class frmGPFRegister
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Current mode, read by SaveData and the shortcut keys. Modes 1 and 2 delete and then
    ''' re-insert blank-head values, and mode 3 only deletes them. Mode 5 blocks saving and the
    ''' shortcuts. Load starts the form in mode 2.
    ''' </summary>
    Public byteOperation As Byte
    Private SrNo As Integer
    ''' <summary>
    ''' Permission flags for this form. Each check compares one flag with "Y", and any other value
    ''' refuses the action with a message.
    ''' </summary>
    Private Perm As New DatabaseLibrary.PermissionOnCCC(960)
    ''' <summary>
    ''' Stays False while Load fills the rule list, so setting the combo text there neither rebuilds
    ''' the grids nor blanks the employee fields.
    ''' </summary>
    Private IsFormLoaded As Boolean
    ''' <summary>
    ''' Set by TextChanged and cleared by LostFocus, so the grids are rebuilt only when the year was
    ''' edited since focus last left the box.
    ''' </summary>
    Private IsYearChanged As Boolean
    ''' <summary>
    ''' Same pattern as the year flag: an employee reload happens only after the ID text was edited.
    ''' </summary>
    Private IsEmpIDChanged As Boolean


    Private prnObj As New CommonLibrary.PrintReport
    ''' <summary>
    ''' Page number printed in each page header. The report header resets it to 1, and each page
    ''' break adds one.
    ''' </summary>
    Private Page As Long
    Dim MyFont As Font, MyTempFont As Font, MyBoldItalicFont As Font, MyBoldFont As Font
    ''' <summary>
    ''' Section flags for PD_PrintPage. The report header prints once per run, and the page header
    ''' prints at the top of any page while this is True. PrintReport and the end of a run set both
    ''' back to True.
    ''' </summary>
    Dim IsReportHeader As Boolean
    Dim IsPageHeader As Boolean
    Dim IsReportFooter As Boolean
    Dim IsPageFooter As Boolean
    Dim LinePerPage As Single
    ''' <summary>
    ''' YCo_ordinate is the running vertical print position. HeightOfNextLine is the regular font's
    ''' line height, used to decide when a page is full.
    ''' </summary>
    Dim YCo_ordinate As Single, LeftMarg As Single, RightMarg As Single, HeightOfNextLine As Single

    Dim LeftAline As New StringFormat
    Dim CenterAline As New StringFormat
    Dim RightAline As New StringFormat

    ''' <summary>
    ''' PD_PrintPage draws the register only while this is 1. PrintReport sets it to 1 before every
    ''' run.
    ''' </summary>
    Dim RepSection As Byte
    Dim MyConnG = New OleDb.OleDbConnection
    Dim strCond As String, strFixCond As String
    ''' <summary>
    ''' AligmentPara is the alignment code passed to the print helper, where the footer mapping uses
    ''' 1 for Left, 2 for Center and 3 for Right. PrnPixelRatioX divides the widths stored in grid
    ''' row 2 to get printed widths.
    ''' </summary>
    Dim AligmentPara As Byte, PrnPixelRatioX As Byte
    Dim NormalFontSize As Integer
    Dim NormalFontFace As String
    Dim strPayRuleId As String

    ''' <summary>
    ''' Vertical rule geometry. VLine_Y1 is where the current block of table lines starts and
    ''' VLine_Y2 where it ends. VLine_X steps across the column edges, and VLine_XL is the table's
    ''' right edge.
    ''' </summary>
    Dim VLine_Y1 As Single, VLine_Y2 As Single, VLine_X As Single, VLine_XL As Single
    Dim leftOffset As Integer

    ''' <summary>
    ''' Row and column cursors for the printout. They are fields so that a page break can return
    ''' from PD_PrintPage and the next page call resumes at row iRR.
    ''' </summary>
    Dim iRR As Integer, iCC As Integer
    Dim cmd1 As OleDb.OleDbCommand
    Dim dtRd1 As OleDb.OleDbDataReader

    Private Sub frmGPFRegister_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim MyConn = New OleDb.OleDbConnection
        MyConn.ConnectionString = ConString
        MyConn.Open()

        Me.MdiParent = MDIParent1
        IsFormLoaded = False

        ' Fills the rule list from every distinct rule ID in the rule table.
        Dim Cmd0 As New OleDb.OleDbCommand("Select Distinct GPFRuleID From PS_GPFRule", MyConn)
        Dim DtRd As OleDb.OleDbDataReader = Cmd0.ExecuteReader
        Do While DtRd.Read
            cmbGPFRuleID.Items.Add(Trim(DtRd.GetString(0)))
            ' Setting the text on every row leaves the last rule read selected. IsFormLoaded is
            ' still False here, so the combo's change handler ignores this.
            cmbGPFRuleID.Text = Trim(DtRd.GetString(0))
        Loop
        Cmd0 = Nothing

        ' The year must be set before SetGrid runs, because SetGrid converts txtYear.Text into the
        ' year of the first month row.
        txtYear.Text = GetCurrentSessionFrom()
        txtYearTo.Text = GetCurrentSessionTo()
        txtEmpID.Focus()

        MyConn.Close()

        ' Opens in modify mode and builds both grids for the selected rule and year. IsFormLoaded
        ' turns True and both change flags are cleared only after that, so the text set during
        ' loading does not trigger a reload on the first focus change.
        byteOperation = 2
        SetGrid()
        SetGrid1()

        IsFormLoaded = True
        IsYearChanged = False
        IsEmpIDChanged = False
    End Sub

    Private Sub frmGPFRegister_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)

        ' Escape leaves the form through ExitPoint.
        If KeyAscii = Keys.Escape Then
            ExitPoint()
        ElseIf KeyAscii = Keys.Return And Me.ActiveControl.Name <> TxtTemp.Name And Me.ActiveControl.Name <> TxtTemp1.Name Then
            SendKeys.Send("{TAB}")
        End If

        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then e.Handled = True
    End Sub

    Private Sub frmGPFRegister_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Dim KeyCode As Short = e.KeyCode
        ' Dividing KeyData by &H10000 leaves only the modifier bits: 4 is Alt alone and 2 is Ctrl
        ' alone. So Alt+S saves, Alt+D deletes and Ctrl+F opens the employee finder.
        Dim Shift As Short = e.KeyData \ &H10000

        ' The Alt shortcuts are ignored while the year box has focus, and all shortcuts are
        ' ignored in mode 5.
        If KeyCode = Keys.S And Shift = 4 And byteOperation <> 5 And Me.ActiveControl.Name <> txtYear.Name Then
            e.SuppressKeyPress = True : SaveData()
        ElseIf KeyCode = Keys.D And Shift = 4 And byteOperation <> 5 And Me.ActiveControl.Name <> txtYear.Name Then
            ' Delete runs SaveData in mode 3 and then puts the earlier mode back, so the form
            ' keeps its previous operation afterwards.
            Dim PrevOperation As Byte = byteOperation
            byteOperation = 3
            e.SuppressKeyPress = True
            SaveData()
            byteOperation = PrevOperation
        ElseIf KeyCode = Keys.F And Shift = 2 And byteOperation <> 5 Then
            ShowFindAndSetEmpID(txtEmpID)
        End If
    End Sub

    Private Sub txtEmpID_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtEmpID.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        ' If KeyAscii is zero after GetDigit in the unsigned-integer mode, the key is marked
        ' handled and the character never reaches the box.
        GetDigit(txtEmpID.Text, KeyAscii, Mode.Unsignedint)

        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then e.Handled = True
    End Sub

    Private Sub txtEmpID_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEmpID.TextChanged
        IsEmpIDChanged = True
    End Sub

    Private Sub txtEmpID_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEmpID.LostFocus
        ' Reloads only when the ID is not blank and was edited. The flag is cleared before the
        ' database work, so leaving the box again without edits does nothing.
        If Trim(txtEmpID.Text) <> "" And IsEmpIDChanged Then
            IsEmpIDChanged = False
            ' PrintDetails turns the text into a Long, clears both grids and fills the month grid.
            ' The footer grid follows, and the annual summary is computed only when a year is set.
            PrintDetails(txtEmpID.Text)
            FillGrid1()
            If Trim(txtYear.Text) <> "" Then CalculateAnnualSummary(txtEmpID.Text, txtYear.Text)
        End If
    End Sub

    Private Sub txtYear_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtYear.TextChanged
        IsYearChanged = True
    End Sub

    Private Sub txtYear_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtYear.LostFocus
        If Trim(txtYear.Text) <> "" Then
            If IsYearChanged Then
                IsYearChanged = False
                ' The register year runs into the next calendar year, so the end year is the start
                ' year plus one. Both grids are rebuilt because their month rows depend on the
                ' year.
                txtYearTo.Text = Val(txtYear.Text) + 1
                SetGrid()
                SetGrid1()
                ' An employee already entered is reloaded for the new year without being retyped.
                If Trim(txtEmpID.Text) <> "" Then
                    PrintDetails(txtEmpID.Text)
                    FillGrid1()
                    CalculateAnnualSummary(txtEmpID.Text, txtYear.Text)
                End If
            End If
        Else
            ' A blank year only blanks the end year and leaves the grids as they were.
            txtYearTo.Text = ""
        End If
    End Sub

    Private Sub cmbGPFRuleID_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbGPFRuleID.SelectedValueChanged
        ' The grid columns come from the selected rule, so both grids are rebuilt and the employee
        ' fields are blanked. A new ID must then be typed before anything is loaded again.
        If IsFormLoaded = True Then
            SetGrid()
            SetGrid1()
            txtEmpID.Text = ""
            txtName.Text = ""
            txtDesignation.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Shared exit path for Escape, the exit button, and grid setup that finds no heads.
    ''' </summary>
    Private Sub ExitPoint()
        txtEmpID.Text = "" : txtYear.Text = ""

        Me.Close()
    End Sub

    Private Sub SaveData()
        ' Mode 1 needs the add flag, mode 2 the modify flag and mode 3 the delete flag. Mode 5
        ' then returns without opening a connection.
        If Perm.AddNew <> "Y" And byteOperation = 1 Then
            MsgBox("You are not authorised to modify G.P.F. Details.", MsgBoxStyle.Information)
            Exit Sub
        ElseIf Perm.Modify <> "Y" And byteOperation = 2 Then
            MsgBox("You are not authorised to modify G.P.F. Details.", MsgBoxStyle.Information)
            Exit Sub
        ElseIf Perm.Delete <> "Y" And byteOperation = 3 Then
            MsgBox("You are not authorised to delete G.P.F. Details.", MsgBoxStyle.Information)
            Exit Sub
        End If
        If byteOperation = 5 Then Exit Sub

        Dim MyConn = New OleDb.OleDbConnection
        MyConn.ConnectionString = ConString
        MyConn.Open()

        ' The year is part of the footer key, so the save is refused while it is blank.
        If Trim(txtYear.Text) = "" Then
            MsgBox("Year Should Not Be Blank.", MsgBoxStyle.Critical)
            txtYear.Focus()

            MyConn.Close()
            Exit Sub
        End If

        Dim cmd1 As OleDb.OleDbCommand
        Dim MyConst As Byte = 2
        ' ShowQuit leaves the user's answer in MYQUIT. Only 1 goes ahead with the save; any other
        ' value cancels it.
        ShowQuit(MyConst)
        If MYQUIT = 1 Then
            Dim MyTrans As OleDb.OleDbTransaction = MyConn.BeginTransaction

            Try
                ' Existing blank-head values for this rule, employee and year are deleted first.
                ' The month rows are deleted one by one, keyed by hidden columns 3 and 4, and the
                ' footer is deleted once. Modes 1 and 2 then insert the current values, so a save
                ' replaces the stored values and a delete leaves none.
                If byteOperation = 2 Or byteOperation = 1 Or byteOperation = 3 Then
                    ' Rows - 2 stops before the totals row, which is always the last row.
                    For i As Integer = Grid.FixedRows To Grid.Rows - 2
                        cmd1 = New OleDb.OleDbCommand("Delete From PS_GPFRegisterBlankHeads Where GPFRuleID=? And Emp_ID=? And P_Year=? And P_Mon=?", MyConn)
                        cmd1.Parameters.Add(New OleDb.OleDbParameter("@GPFRuleID", cmbGPFRuleID.Text))
                        cmd1.Parameters.Add(New OleDb.OleDbParameter("@Emp_ID", txtEmpID.Text))
                        cmd1.Parameters.Add(New OleDb.OleDbParameter("@P_Year", Trim(Grid.TextMatrix(i, 3))))
                        cmd1.Parameters.Add(New OleDb.OleDbParameter("@P_Mon", Trim(Grid.TextMatrix(i, 4))))
                        cmd1.Transaction = MyTrans
                        cmd1.ExecuteNonQuery()
                        cmd1 = Nothing
                    Next

                    cmd1 = New OleDb.OleDbCommand("Delete From PS_GPFFooterBlankHeads Where GPFRuleID=? And Emp_ID=? And YearCode=?", MyConn)
                    cmd1.Parameters.Add(New OleDb.OleDbParameter("@GPFRuleID", cmbGPFRuleID.Text))
                    cmd1.Parameters.Add(New OleDb.OleDbParameter("@Emp_ID", txtEmpID.Text))
                    cmd1.Parameters.Add(New OleDb.OleDbParameter("@YearCode", txtYear.Text))
                    cmd1.Transaction = MyTrans
                    cmd1.ExecuteNonQuery()
                    cmd1 = Nothing
                End If

                If byteOperation = 1 Or byteOperation = 2 Then
                    For i As Integer = Grid.FixedRows To Grid.Rows - 2
                        For k As Integer = Grid.FixedCols To Grid.Cols - 1
                            ' Only columns whose expression row reads "<Blank Head>" are stored,
                            ' and only their non-empty cells. Each head is identified by the ID in
                            ' hidden row 0.
                            If Trim(Grid.TextMatrix(3, k)) = "<Blank Head>" Then
                                If Trim(Grid.TextMatrix(i, k)) <> "" Then
                                    cmd1 = New OleDb.OleDbCommand("Insert Into PS_GPFRegisterBlankHeads (GPFRuleID,Emp_ID,P_Year,P_Mon,GPFHead,HeadValue) Values(?,?,?,?,?,?)", MyConn)
                                    cmd1.Parameters.Add(New OleDb.OleDbParameter("@GPFRuleID", cmbGPFRuleID.Text))
                                    cmd1.Parameters.Add(New OleDb.OleDbParameter("@Emp_ID", txtEmpID.Text))
                                    cmd1.Parameters.Add(New OleDb.OleDbParameter("@P_Year", Trim(Grid.TextMatrix(i, 3))))
                                    cmd1.Parameters.Add(New OleDb.OleDbParameter("@P_Mon", Trim(Grid.TextMatrix(i, 4))))
                                    cmd1.Parameters.Add(New OleDb.OleDbParameter("@GPFHead", Trim(Grid.TextMatrix(0, k))))
                                    cmd1.Parameters.Add(New OleDb.OleDbParameter("@HeadValue", Trim(Grid.TextMatrix(i, k))))
                                    cmd1.Transaction = MyTrans
                                    cmd1.ExecuteNonQuery()
                                    cmd1 = Nothing
                                End If
                            End If
                        Next k
                    Next i
                    ' The footer grid has a single data row at FixedRows, stored against the year
                    ' instead of a month.
                    For k As Integer = Grid1.FixedCols To Grid1.Cols - 1
                        If Trim(Grid1.TextMatrix(3, k)) = "<Blank Head>" Then
                            If Trim(Grid1.TextMatrix(Grid1.FixedRows, k)) <> "" Then
                                cmd1 = New OleDb.OleDbCommand("Insert Into PS_GPFFooterBlankHeads (GPFRuleID,Emp_ID,YearCode,GPFHead,HeadValue) Values(?,?,?,?,?)", MyConn)
                                cmd1.Parameters.Add(New OleDb.OleDbParameter("@GPFRuleID", cmbGPFRuleID.Text))
                                cmd1.Parameters.Add(New OleDb.OleDbParameter("@Emp_ID", txtEmpID.Text))
                                cmd1.Parameters.Add(New OleDb.OleDbParameter("@YearCode", txtYear.Text))
                                cmd1.Parameters.Add(New OleDb.OleDbParameter("@GPFHead", Trim(Grid1.TextMatrix(0, k))))
                                cmd1.Parameters.Add(New OleDb.OleDbParameter("@HeadValue", Trim(Grid1.TextMatrix(Grid1.FixedRows, k))))
                                cmd1.Transaction = MyTrans
                                cmd1.ExecuteNonQuery()
                                cmd1 = Nothing
                            End If
                        End If
                    Next
                End If
                ' All deletes and inserts commit together. Any exception rolls back every
                ' statement of this save and shows the error text first.
                MyTrans.Commit()
                MyConn.Close()
            Catch ex As Exception
                MsgBox(ex.Message)
                MsgBox("Database Updation Error. Transaction Not Saved.", MsgBoxStyle.Critical)
                MyTrans.Rollback()
                MyConn.Close()
            End Try
            ' After a commit or a rollback, the form is closed and opened again through
            ' ShowGPFRegister.
            Me.Close() : ShowGPFRegister()
        Else
            ' A cancelled delete falls back to modify mode.
            If byteOperation = 3 Then byteOperation = 2
            MyConn.Close()
            Exit Sub
        End If
    End Sub

    Private Sub PD_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PD.PrintPage
        If RepSection = 1 Then
            ' All three report permissions are required. A refusal returns before the end-of-run
            ' reset, so RepSection and the header flags keep their current values.
            If Perm.Display <> "Y" Then
                MsgBox("You are not authorised to show this report.", MsgBoxStyle.Information) : Exit Sub
            End If
            If Perm.Print <> "Y" Then
                MsgBox("You are not authorised to print this report.", MsgBoxStyle.Information) : Exit Sub
            End If
            If Perm.PrintDuplicate <> "Y" Then
                MsgBox("You are not authorised to print duplicate copy of this report.", MsgBoxStyle.Information) : Exit Sub
            End If

            ' Runs once per print run. It sets the fonts, margins and page counter, starts at the
            ' first data row, computes the table's right edge and draws the title block.
            If IsReportHeader Then
                If MyFont IsNot Nothing Then MyFont.Dispose() : MyFont = Nothing
                MyFont = New Font(NormalFontFace, NormalFontSize, FontStyle.Regular, GraphicsUnit.Pixel)
                HeightOfNextLine = MyFont.GetHeight(e.Graphics)

                YCo_ordinate = e.MarginBounds.Top
                LeftMarg = e.MarginBounds.Left

                Page = 1
                iRR = Grid.FixedRows : iCC = Grid.FixedCols - 1

                ' The right edge is the left margin plus width / ratio + 5 for each column with a
                ' positive width, plus 3. For example, widths 1200 and 900 with ratio 10 give
                ' LeftMarg + 125 + 95 + 3 = LeftMarg + 223.
                VLine_XL = LeftMarg
                For iCC = Grid.FixedCols - 1 To Grid.Cols - 1
                    If Val(Grid.TextMatrix(2, iCC)) > 0 Then
                        VLine_XL = VLine_XL + Val(Trim(Grid.TextMatrix(2, iCC)) / PrnPixelRatioX) + 5
                    End If
                Next
                VLine_XL = VLine_XL + 3

                If MyTempFont IsNot Nothing Then MyTempFont.Dispose() : MyTempFont = Nothing
                MyTempFont = New Font(NormalFontFace, NormalFontSize + 6, FontStyle.Regular, GraphicsUnit.Pixel)

                e.Graphics.DrawString("G.P.F. Details", MyTempFont, Brushes.Black, New RectangleF(LeftMarg, YCo_ordinate, e.MarginBounds.Width, MyTempFont.GetHeight(e.Graphics)), CenterAline)
                YCo_ordinate = YCo_ordinate + MyTempFont.GetHeight(e.Graphics)

                If MyTempFont IsNot Nothing Then MyTempFont.Dispose() : MyTempFont = Nothing
                MyTempFont = New Font(NormalFontFace, NormalFontSize + 6, FontStyle.Regular, GraphicsUnit.Pixel)
                e.Graphics.DrawString(Trim(txtYear.Text) & "-" & Trim(txtYearTo.Text), MyTempFont, Brushes.Black, New RectangleF(LeftMarg, YCo_ordinate, e.MarginBounds.Width, MyTempFont.GetHeight(e.Graphics)), CenterAline)
                YCo_ordinate = YCo_ordinate + MyTempFont.GetHeight(e.Graphics)

                ' The account number is looked up from the employee ID at print time rather than
                ' read from a field on the form.
                e.Graphics.DrawString("G.P.F. A/c No. : " & GetAcNoToEmpID(txtEmpID.Text), MyTempFont, Brushes.Black, New RectangleF(LeftMarg, YCo_ordinate, e.MarginBounds.Width, MyTempFont.GetHeight(e.Graphics)), CenterAline)
                YCo_ordinate = YCo_ordinate + MyTempFont.GetHeight(e.Graphics)

                e.Graphics.DrawString("" & Trim(txtName.Text) & " (" & Trim(txtDesignation.Text) & ")", MyTempFont, Brushes.Black, New RectangleF(LeftMarg, YCo_ordinate, e.MarginBounds.Width, MyTempFont.GetHeight(e.Graphics)), CenterAline)
                YCo_ordinate = YCo_ordinate + MyTempFont.GetHeight(e.Graphics)

                If MyTempFont IsNot Nothing Then MyTempFont.Dispose() : MyTempFont = Nothing
                MyTempFont = New Font(NormalFontFace, NormalFontSize + 2, FontStyle.Bold, GraphicsUnit.Pixel)
                e.Graphics.DrawString(Trim(G__COMPANYNAME) & ", " & Trim(G__COMPANYADDRESSLINE1) & ", " & Trim(G__COMPANYADDRESSLINE2), MyTempFont, Brushes.Black, New RectangleF(LeftMarg, YCo_ordinate, e.MarginBounds.Width, MyTempFont.GetHeight(e.Graphics)), CenterAline)
                YCo_ordinate = YCo_ordinate + MyFont.GetHeight(e.Graphics)

                IsReportHeader = False
            End If
            ' Draws the page number, the line above the column titles and the titles from the row
            ' above FixedRows. VLine_Y1 marks where this page's vertical rules start.
            If IsPageHeader Then
                If MyTempFont IsNot Nothing Then MyTempFont.Dispose() : MyTempFont = Nothing
                MyTempFont = New Font(NormalFontFace, NormalFontSize, FontStyle.Bold, GraphicsUnit.Pixel)

                e.Graphics.DrawString("Page : " & Page, MyTempFont, Brushes.Black, e.MarginBounds.Width - 100, YCo_ordinate)

                YCo_ordinate = YCo_ordinate + MyTempFont.GetHeight(e.Graphics)
                VLine_Y1 = YCo_ordinate
                e.Graphics.DrawLine(Pens.Black, LeftMarg, YCo_ordinate, VLine_XL, YCo_ordinate)

                YCo_ordinate = YCo_ordinate + MyTempFont.GetHeight(e.Graphics)
                prnObj.StartPrintFrom(LeftMarg + 5, YCo_ordinate)

                For iCC = Grid.FixedCols - 1 To Grid.Cols - 1
                    ' Head type "X" prints left aligned (1), and every other column prints right
                    ' aligned (3).
                    If Trim(Grid.TextMatrix(4, iCC)) = "X" Then AligmentPara = 1 Else AligmentPara = 3
                    prnObj.PrintField(e, Trim(Grid.TextMatrix(Grid.FixedRows - 1, iCC)), Val(Trim(Grid.TextMatrix(2, iCC)) / PrnPixelRatioX), 5, AligmentPara, MyTempFont, Brushes.Black)
                Next
                prnObj.NewLine(10)
                YCo_ordinate = prnObj.CurLine
                e.Graphics.DrawLine(Pens.Black, LeftMarg, YCo_ordinate, VLine_XL, YCo_ordinate)

                YCo_ordinate = YCo_ordinate + MyFont.GetHeight(e.Graphics)
                IsPageHeader = False
            End If


            prnObj.StartPrintFrom(LeftMarg + 5, YCo_ordinate)
            ' Prints the month rows but not the totals row. Because iRR is a field, the next call
            ' after a page break continues from the following row.
            Do While iRR < Grid.Rows - 1
                For iCC = Grid.FixedCols - 1 To Grid.Cols - 1
                    If Trim(Grid.TextMatrix(4, iCC)) = "X" Then AligmentPara = 1 Else AligmentPara = 3
                    prnObj.PrintField(e, Trim(Grid.TextMatrix(iRR, iCC)), Val(Trim(Grid.TextMatrix(2, iCC)) / PrnPixelRatioX), 5, AligmentPara, MyFont, Brushes.Black)
                Next
                prnObj.NewLine(10)
                YCo_ordinate = prnObj.CurLine
                e.Graphics.DrawLine(Pens.Black, LeftMarg, YCo_ordinate - 5, VLine_XL, YCo_ordinate - 5)
                YCo_ordinate = YCo_ordinate + MyFont.GetHeight(e.Graphics)

                'DRAW VLINE
                YCo_ordinate = prnObj.CurLine
                ' When one more regular-font line would pass the bottom margin, the vertical rules
                ' for this page are drawn from VLine_Y1 down to the current line. The page then
                ' ends with HasMorePages set, and the next call starts with a page header.
                If YCo_ordinate + HeightOfNextLine > e.MarginBounds.Bottom Then
                    iCC = Grid.FixedCols - 1
                    VLine_X = LeftMarg
                    VLine_Y2 = prnObj.CurLine
                    e.Graphics.DrawLine(Pens.Black, VLine_X, VLine_Y1, VLine_X, VLine_Y2)
                    ' Each column edge is the previous edge plus width / ratio + 5, drawn 3 points
                    ' to the right, which matches how VLine_XL was built.
                    Do While iCC < Grid.Cols - 1
                        VLine_X = VLine_X + Val(Trim(Grid.TextMatrix(2, iCC)) / PrnPixelRatioX) + 5
                        e.Graphics.DrawLine(Pens.Black, VLine_X + 3, VLine_Y1, VLine_X + 3, VLine_Y2)
                        iCC = iCC + 1
                    Loop
                    e.Graphics.DrawLine(Pens.Black, VLine_XL, VLine_Y1, VLine_XL, VLine_Y2)
                    VLine_Y1 = VLine_Y2

                    IsPageHeader = True
                    e.HasMorePages = True
                    YCo_ordinate = e.MarginBounds.Top
                    Page = Page + 1

                    iRR = iRR + 1
                    Exit Sub
                End If
                iRR = iRR + 1
            Loop
            If MyTempFont IsNot Nothing Then MyTempFont.Dispose() : MyTempFont = Nothing
            MyTempFont = New Font(NormalFontFace, NormalFontSize, FontStyle.Bold, GraphicsUnit.Pixel)

            ' Prints the remaining totals row in bold and right aligned, then closes the vertical
            ' rules for the last block of lines.
            Do While iRR < Grid.Rows
                For iCC = Grid.FixedCols - 1 To Grid.Cols - 1
                    prnObj.PrintField(e, Trim(Grid.TextMatrix(iRR, iCC)), Val(Trim(Grid.TextMatrix(2, iCC)) / PrnPixelRatioX), 5, 3, MyTempFont, Brushes.Black)
                Next
                prnObj.NewLine(10)

                iCC = Grid.FixedCols - 1
                VLine_X = LeftMarg
                VLine_Y2 = prnObj.CurLine
                e.Graphics.DrawLine(Pens.Black, VLine_X, VLine_Y1, VLine_X, VLine_Y2)
                Do While iCC < Grid.Cols - 1
                    VLine_X = VLine_X + Val(Trim(Grid.TextMatrix(2, iCC)) / PrnPixelRatioX) + 5
                    e.Graphics.DrawLine(Pens.Black, VLine_X + 3, VLine_Y1, VLine_X + 3, VLine_Y2)
                    iCC = iCC + 1
                Loop
                e.Graphics.DrawLine(Pens.Black, VLine_XL, VLine_Y1, VLine_XL, VLine_Y2)
                VLine_Y1 = VLine_Y2

                YCo_ordinate = prnObj.CurLine
                ' If the totals row fills the page, the summary and footer go onto a new page.
                If YCo_ordinate + HeightOfNextLine > e.MarginBounds.Bottom Then
                    IsPageHeader = True
                    e.HasMorePages = True
                    YCo_ordinate = e.MarginBounds.Top
                    Page = Page + 1
                    iRR = iRR + 1
                    Exit Sub
                End If
                iRR = iRR + 1
            Loop
            If MyTempFont IsNot Nothing Then MyTempFont.Dispose() : MyTempFont = Nothing
            e.Graphics.DrawLine(Pens.Black, LeftMarg, YCo_ordinate, VLine_XL, YCo_ordinate)
            YCo_ordinate = YCo_ordinate + 3

            ' The summary box is 640 wide and 150 high and starts 15 left of LeftMarg +
            ' leftOffset, which puts it near the middle of the margin area. Labels, colons and
            ' values sit at fixed offsets from leftOffset. Values are right aligned in 100-wide
            ' boxes at +200 on the left side and at +500 on the right side.
            leftOffset = e.MarginBounds.Width / 2 - 300
            '-----------------------------
            'Draw the top boundary.
            If MyTempFont IsNot Nothing Then MyTempFont.Dispose() : MyTempFont = Nothing
            MyTempFont = New Font(NormalFontFace, 14, FontStyle.Bold Or FontStyle.Underline, GraphicsUnit.Pixel)
            e.Graphics.DrawRectangle(Pens.Black, LeftMarg + leftOffset - 15, YCo_ordinate, 640, 150)

            ' A divider at +310 splits the box into the additions side on the left and the
            ' deductions side on the right.
            e.Graphics.DrawLine(Pens.Black, LeftMarg + leftOffset + 310, YCo_ordinate + 20, LeftMarg + leftOffset + 310, YCo_ordinate + 150)
            e.Graphics.DrawString(Trim(grpAnnualSummary.Text), MyTempFont, Brushes.Black, LeftMarg + leftOffset + 170, YCo_ordinate)

            YCo_ordinate = YCo_ordinate + MyTempFont.GetHeight(e.Graphics) + 10

            '-----------------------------
            If MyTempFont IsNot Nothing Then MyTempFont.Dispose() : MyTempFont = Nothing
            MyTempFont = New Font(NormalFontFace, 12, FontStyle.Regular, GraphicsUnit.Pixel)

            If MyBoldFont IsNot Nothing Then MyBoldFont.Dispose() : MyBoldFont = Nothing
            MyBoldFont = New Font(NormalFontFace, 12, FontStyle.Bold, GraphicsUnit.Pixel)

            If MyBoldItalicFont IsNot Nothing Then MyBoldItalicFont.Dispose() : MyBoldItalicFont = Nothing
            MyBoldItalicFont = New Font(NormalFontFace, 12, FontStyle.Bold Or FontStyle.Italic, GraphicsUnit.Pixel)

            '-----------
            e.Graphics.DrawString(Trim(lblOpBalH.Text), MyBoldFont, Brushes.Black, LeftMarg + leftOffset, YCo_ordinate)
            e.Graphics.DrawString(":", MyBoldFont, Brushes.Black, LeftMarg + leftOffset + 200, YCo_ordinate)
            e.Graphics.DrawString(Trim(txtOpBal.Text), MyBoldFont, Brushes.Black, New RectangleF(LeftMarg + leftOffset + 200, YCo_ordinate, 100, MyBoldFont.GetHeight(e.Graphics)), RightAline)

            e.Graphics.DrawString(Trim(lblInterestRateH.Text), MyTempFont, Brushes.Black, LeftMarg + leftOffset + 300 + 20, YCo_ordinate)
            e.Graphics.DrawString(":", MyTempFont, Brushes.Black, LeftMarg + leftOffset + 405, YCo_ordinate)
            e.Graphics.DrawString(Trim(lblInterestRate.Text), MyTempFont, Brushes.Black, New RectangleF(LeftMarg + leftOffset + 405, YCo_ordinate, 300, MyTempFont.GetHeight(e.Graphics)), (LeftAline))

            YCo_ordinate = YCo_ordinate + MyBoldFont.GetHeight(e.Graphics)
            '----------
            e.Graphics.DrawString(Trim(lblAddH.Text), MyBoldItalicFont, Brushes.Black, LeftMarg + leftOffset, YCo_ordinate)
            e.Graphics.DrawString(Trim(lblDeductH.Text), MyBoldItalicFont, Brushes.Black, LeftMarg + leftOffset + 320, YCo_ordinate)

            YCo_ordinate = YCo_ordinate + MyBoldItalicFont.GetHeight(e.Graphics)

            e.Graphics.DrawString(Trim(lblAnnuDeductH.Text), MyTempFont, Brushes.Black, LeftMarg + leftOffset + 20, YCo_ordinate)
            e.Graphics.DrawString(":", MyTempFont, Brushes.Black, LeftMarg + leftOffset + 200, YCo_ordinate)
            e.Graphics.DrawString(Trim(txtAnnualDeduction.Text), MyTempFont, Brushes.Black, New RectangleF(LeftMarg + leftOffset + 200, YCo_ordinate, 100, MyTempFont.GetHeight(e.Graphics)), (RightAline))

            e.Graphics.DrawString(Trim(lblLoanH.Text), MyTempFont, Brushes.Black, LeftMarg + leftOffset + 320 + 20, YCo_ordinate)
            e.Graphics.DrawString(":", MyTempFont, Brushes.Black, LeftMarg + leftOffset + 500, YCo_ordinate)
            e.Graphics.DrawString(Trim(txtLoanInCurrentYear.Text), MyTempFont, Brushes.Black, New RectangleF(LeftMarg + leftOffset + 500, YCo_ordinate, 100, MyTempFont.GetHeight(e.Graphics)), (RightAline))

            YCo_ordinate = YCo_ordinate + MyTempFont.GetHeight(e.Graphics)

            e.Graphics.DrawString(Trim(lblInterestH.Text), MyTempFont, Brushes.Black, LeftMarg + leftOffset + 20, YCo_ordinate)
            YCo_ordinate = YCo_ordinate + MyTempFont.GetHeight(e.Graphics)

            e.Graphics.DrawString(Trim(lblIntOpBalH.Text), MyTempFont, Brushes.Black, LeftMarg + leftOffset + 40, YCo_ordinate)
            e.Graphics.DrawString(":", MyTempFont, Brushes.Black, LeftMarg + leftOffset + 200, YCo_ordinate)
            e.Graphics.DrawString(Trim(txtInterestOnOpBal.Text), MyTempFont, Brushes.Black, New RectangleF(LeftMarg + leftOffset + 200, YCo_ordinate, 100, MyTempFont.GetHeight(e.Graphics)), (RightAline))

            e.Graphics.DrawString(Trim(lblTotDeductH.Text), MyBoldFont, Brushes.Black, LeftMarg + leftOffset + 320, YCo_ordinate)
            e.Graphics.DrawString(":", MyBoldFont, Brushes.Black, LeftMarg + leftOffset + 500, YCo_ordinate)
            e.Graphics.DrawString(Trim(txtTotalDeduction.Text), MyBoldFont, Brushes.Black, New RectangleF(LeftMarg + leftOffset + 500, YCo_ordinate, 100, MyBoldFont.GetHeight(e.Graphics)), (RightAline))

            YCo_ordinate = YCo_ordinate + MyBoldFont.GetHeight(e.Graphics)
            e.Graphics.DrawString(Trim(lblIntEnnDeductH.Text), MyTempFont, Brushes.Black, LeftMarg + leftOffset + 40, YCo_ordinate)
            e.Graphics.DrawString(":", MyTempFont, Brushes.Black, LeftMarg + leftOffset + 200, YCo_ordinate)
            e.Graphics.DrawString(Trim(txtInterestOnAnnualDeduction.Text), MyTempFont, Brushes.Black, New RectangleF(LeftMarg + leftOffset + 200, YCo_ordinate, 100, MyTempFont.GetHeight(e.Graphics)), (RightAline))

            YCo_ordinate = YCo_ordinate + MyTempFont.GetHeight(e.Graphics)
            ' The adjustment line and its description come from lblAdjustment and lblDesc, which
            ' CalculateAnnualSummary fills.
            e.Graphics.DrawString("Interest Adjustment", MyTempFont, Brushes.Black, LeftMarg + leftOffset, YCo_ordinate)
            e.Graphics.DrawString(":", MyTempFont, Brushes.Black, LeftMarg + leftOffset + 200, YCo_ordinate)
            e.Graphics.DrawString(Trim(lblAdjustment.Text), MyTempFont, Brushes.Black, New RectangleF(LeftMarg + leftOffset + 200, YCo_ordinate, 100, MyBoldFont.GetHeight(e.Graphics)), (RightAline))
            e.Graphics.DrawString("Description:" + lblDesc.Text, MyTempFont, Brushes.Black, LeftMarg + leftOffset + 320, YCo_ordinate)

            YCo_ordinate = YCo_ordinate + MyBoldFont.GetHeight(e.Graphics)
            e.Graphics.DrawString(Trim(lblTotAddH.Text), MyBoldFont, Brushes.Black, LeftMarg + leftOffset, YCo_ordinate)
            e.Graphics.DrawString(":", MyBoldFont, Brushes.Black, LeftMarg + leftOffset + 200, YCo_ordinate)
            e.Graphics.DrawString(Trim(txtTotalAmount.Text), MyBoldFont, Brushes.Black, New RectangleF(LeftMarg + leftOffset + 200, YCo_ordinate, 100, MyBoldFont.GetHeight(e.Graphics)), (RightAline))

            e.Graphics.DrawString(Trim(lblClosingBalH.Text), MyBoldFont, Brushes.Black, LeftMarg + leftOffset + 320, YCo_ordinate)
            e.Graphics.DrawString(":", MyBoldFont, Brushes.Black, LeftMarg + leftOffset + 500, YCo_ordinate)
            e.Graphics.DrawString(Trim(txtClosingBal.Text), MyBoldFont, Brushes.Black, New RectangleF(LeftMarg + leftOffset + 500, YCo_ordinate, 100, MyBoldFont.GetHeight(e.Graphics)), (RightAline))

            YCo_ordinate = YCo_ordinate + MyBoldFont.GetHeight(e.Graphics)


            ' The footer table's right edge is recomputed from Grid1's widths, using the same sum
            ' as for the month grid.
            iCC = Grid1.FixedCols - 1
            VLine_XL = LeftMarg
            For iCC = Grid1.FixedCols - 1 To Grid1.Cols - 1
                If Val(Grid1.TextMatrix(2, iCC)) > 0 Then
                    VLine_XL = VLine_XL + Val(Trim(Grid1.TextMatrix(2, iCC)) / PrnPixelRatioX) + 5
                End If
            Next
            VLine_XL = VLine_XL + 3

            YCo_ordinate = YCo_ordinate + 25
            VLine_Y1 = YCo_ordinate

            e.Graphics.DrawLine(Pens.Black, LeftMarg, YCo_ordinate, VLine_XL, YCo_ordinate)

            prnObj.StartPrintFrom(LeftMarg + 5, YCo_ordinate)
            ' Prints from the title row above FixedRows through the data row. Alignment comes from
            ' Grid1 row 1, and a value other than Left, Right or Center keeps the alignment of the
            ' previous column.
            For iRR = Grid1.FixedRows - 1 To Grid1.Rows - 1
                For iCC = Grid1.FixedCols To Grid1.Cols - 1
                    If Trim(Grid1.TextMatrix(1, iCC)) = "Left" Then
                        AligmentPara = 1
                    ElseIf Trim(Grid1.TextMatrix(1, iCC)) = "Right" Then
                        AligmentPara = 3
                    ElseIf Trim(Grid1.TextMatrix(1, iCC)) = "Center" Then
                        AligmentPara = 2
                    End If
                    prnObj.PrintField(e, Trim(Grid1.TextMatrix(iRR, iCC)), Val(Trim(Grid1.TextMatrix(2, iCC)) / PrnPixelRatioX), 5, AligmentPara, MyFont, Brushes.Black)
                Next
                prnObj.NewLine(10)
                YCo_ordinate = prnObj.CurLine
                e.Graphics.DrawLine(Pens.Black, LeftMarg, YCo_ordinate - 5, VLine_XL, YCo_ordinate - 5)
                YCo_ordinate = YCo_ordinate + MyFont.GetHeight(e.Graphics)

                YCo_ordinate = prnObj.CurLine
            Next iRR

            ' Draws the footer table's vertical rules, stopping 5 above the helper's current line
            ' so they meet the last horizontal line.
            iCC = Grid1.FixedCols
            VLine_X = LeftMarg
            VLine_Y2 = prnObj.CurLine - 5
            e.Graphics.DrawLine(Pens.Black, VLine_X, VLine_Y1, VLine_X, VLine_Y2)
            For iCC = Grid1.FixedCols To Grid1.Cols - 1
                VLine_X = VLine_X + Val(Trim(Grid1.TextMatrix(2, iCC)) / PrnPixelRatioX) + 5
                e.Graphics.DrawLine(Pens.Black, VLine_X + 3, VLine_Y1, VLine_X + 3, VLine_Y2)
            Next iCC
            e.Graphics.DrawLine(Pens.Black, VLine_XL, VLine_Y1, VLine_XL, VLine_Y2)
            VLine_Y1 = VLine_Y2

            If MyTempFont IsNot Nothing Then MyTempFont.Dispose() : MyTempFont = Nothing
            MyTempFont = New Font(NormalFontFace, NormalFontSize, FontStyle.Bold, GraphicsUnit.Pixel)
            If MyTempFont IsNot Nothing Then MyTempFont.Dispose() : MyTempFont = Nothing

            YCo_ordinate = prnObj.CurLine


            ' The header flags go back to True so the next print or preview starts with a fresh
            ' title block.
            IsReportHeader = True : IsPageHeader = True

            MyConnG.Close()
            RepSection = 2  'NEXT REPORT
        End If
        ' Reached after the last page, or on any call where RepSection is not 1. It leaves both
        ' header flags True and RepSection at 1 so a later run prints the register from the top.
        IsReportHeader = True : IsPageHeader = True
        RepSection = 1  'NEXT REPORT
        MyConnG.Close()
    End Sub

    ''' <summary>
    ''' Prepares for printing rather than printing. It checks permission, sets the section flags,
    ''' and reads the font size, font face and width ratio saved under "G.P.F. Register". The caller
    ''' then opens a print or preview dialog, which runs PD_PrintPage.
    ''' </summary>
    Private Sub PrintReport()
        If Perm.Print <> "Y" Then
            MsgBox("You are not authorised to print G.P.F. Details.", MsgBoxStyle.Information) : Exit Sub
        End If

        IsReportHeader = True : IsPageHeader = True : IsReportFooter = False : IsPageFooter = False
        RepSection = 1  'FIRST REPORT

        PrnPixelRatioX = GetPrintSetupEnvironment("Width_Ratio_Col", "G.P.F. Register")
        NormalFontSize = GetPrintSetupEnvironment("Normal_Font_Size", "G.P.F. Register")
        NormalFontFace = GetPrintSetupEnvironment("Normal_Font_Face", "G.P.F. Register")
        ' An empty font face falls back to Verdana.
        If Trim(NormalFontFace) = "" Then NormalFontFace = "Verdana"

        LeftAline.Alignment = StringAlignment.Near
        CenterAline.Alignment = StringAlignment.Center
        RightAline.Alignment = StringAlignment.Far
    End Sub


    ''' <summary>
    ''' Loads the employee's name and designation, checks the year and the rule, and then fills the
    ''' month grid. Both grids are cleared first, so every failure path leaves them empty.
    ''' </summary>
    Private Sub PrintDetails(ByVal EmployeeID As Long)
        ClearGridData()
        Dim MyConn = New OleDb.OleDbConnection
        MyConn.ConnectionString = ConString
        MyConn.Open()

        Dim Cmd1 As New OleDb.OleDbCommand("Select Emp_Name,Designation From PS_Employee Where Emp_ID=?", MyConn)
        Cmd1.Parameters.Add(New OleDb.OleDbParameter("@Emp_ID", EmployeeID))
        Dim DtRd1 As OleDb.OleDbDataReader = Cmd1.ExecuteReader

        If DtRd1.Read Then
            ' Writes the ID back as a number, so leading zeros typed into the box are dropped.
            txtEmpID.Text = EmployeeID
            txtName.Text = Trim(DtRd1.GetString(0))
            txtDesignation.Text = Trim(DtRd1.GetString(1))
        Else
            MsgBox("Employee does not exist.", MsgBoxStyle.Critical)

            txtName.Text = ""
            txtDesignation.Text = ""

            txtEmpID.Focus()
            MyConn.Close()
            Exit Sub
        End If
        ' Even a matching employee row is refused if its name is blank.
        If Trim(txtName.Text) = "" Then
            MsgBox("Wrong Employee ID.", MsgBoxStyle.Critical)

            txtEmpID.Focus()
            DtRd1.Close() : MyConn.Close()
            Exit Sub
        End If

        If Trim(txtYear.Text) = "" Then
            MsgBox("Year Should Not Be Blank.", MsgBoxStyle.Critical)
            txtYear.Focus()

            DtRd1.Close() : MyConn.Close()
            Exit Sub
        End If

        ' With no rule selected there are no head columns to fill, so loading stops here.
        If Trim(cmbGPFRuleID.Text) = "" Then
            MsgBox("Not Any GPF Rule Is Created. First Create GPF Rule From Create GPF Rule Menu Option.", MsgBoxStyle.Critical)
            txtYear.Focus()

            DtRd1.Close() : MyConn.Close()
            Exit Sub
        End If

        Cmd1 = Nothing : DtRd1 = Nothing
        MyConn.Close()

        FillGrid()
    End Sub

    ''' <summary>
    ''' Builds the month grid: hidden layout rows and columns, twelve month rows, one column per
    ''' head printed in the register, and a totals row.
    ''' </summary>
    Private Sub SetGrid()
        Dim MyConn = New OleDb.OleDbConnection
        MyConn.ConnectionString = ConString
        MyConn.Open()

        Grid.Clear()
        Grid.Cols = 6
        Grid.Rows = 6

        ' Rows 0 to 4 are zero-height layout data: head ID, total flag ("Y" adds a column total),
        ' width, expression and head type. Row 5 is the visible title row.
        Grid.RowHeight(0) = 0
        Grid.RowHeight(1) = 0
        Grid.RowHeight(2) = 0
        Grid.RowHeight(3) = 0
        Grid.RowHeight(4) = 0
        Grid.RowHeight(5) = 800

        ' Columns 0 to 4 are hidden. Column 3 holds each row's year and column 4 its month number,
        ' which FillGrid and SaveData use as keys. Column 5 shows the month name.
        Grid.ColWidth(0) = 0
        Grid.ColWidth(1) = 0
        Grid.ColWidth(2) = 0
        Grid.ColWidth(3) = 0
        Grid.ColWidth(4) = 0
        Grid.ColWidth(5) = 1200

        Grid.TextMatrix(5, 5) = "Months"
        Grid.TextMatrix(2, 5) = 1200
        Grid.TextMatrix(4, 5) = "X"


        Dim i As Byte = 1
        Dim j As Integer, k As Byte
        ' Rows start the month after G__STARTMONTHOFYEAR. For example, start month 3 and year Y
        ' give months 4 to 12 of Y and then 1 to 3 of Y+1. With start month 12, all twelve rows
        ' fall in Y+1.
        k = G__STARTMONTHOFYEAR : j = txtYear.Text
        If k = 12 Then
            k = 1 : j = j + 1
        Else
            k = k + 1
        End If

        Do While i <= 12
            Grid.Rows = Grid.Rows + 1
            Grid.TextMatrix(Grid.Rows - 1, 3) = j : Grid.TextMatrix(Grid.Rows - 1, 4) = k : Grid.TextMatrix(Grid.Rows - 1, 5) = GetMonthName(k)

            If k = 12 Then
                k = 1 : j = j + 1
            Else
                k = k + 1
            End If
            i = i + 1
        Loop

        Dim cmd1 As OleDb.OleDbCommand
        Dim dtRd1 As OleDb.OleDbDataReader
        cmd1 = Nothing
        ' Head columns follow GPFHead_SeqNo. ColumnWidth sets both the on-screen width and the
        ' value kept in row 2 for printing.
        cmd1 = New OleDb.OleDbCommand("Select GPFHeadID,GPFHead_Title,IsPrintHeadTotal,ColumnWidth,Expression From PS_GPFRule_GPFHeads Where GPFRuleID=? And IsPrintInGPGRegister='Y' Order By GPFHead_SeqNo", MyConn)
        cmd1.Parameters.Add(New OleDb.OleDbParameter("@GPFRuleID", Trim(cmbGPFRuleID.Text)))
        dtRd1 = cmd1.ExecuteReader

        Do While dtRd1.Read
            Grid.Cols = Grid.Cols + 1
            Grid.TextMatrix(0, Grid.Cols - 1) = dtRd1.GetString(0)
            Grid.TextMatrix(1, Grid.Cols - 1) = dtRd1.GetString(2)
            Grid.TextMatrix(2, Grid.Cols - 1) = dtRd1.GetInt64(3)
            Grid.TextMatrix(3, Grid.Cols - 1) = dtRd1.GetString(4)
            Grid.TextMatrix(4, Grid.Cols - 1) = GetGPFHeadType(dtRd1.GetString(0))
            Grid.TextMatrix(5, Grid.Cols - 1) = dtRd1.GetString(1)

            Grid.ColWidth(Grid.Cols - 1) = dtRd1.GetInt64(3)
        Loop
        cmd1 = Nothing
        MyConn.Close()

        ' With no head columns the form closes. Otherwise a totals row, labelled in the month
        ' column, is added as the last row.
        If Grid.Cols <= Grid.FixedCols Then
            MsgBox("No any GPF Head is set in the selected Rule ID.", MsgBoxStyle.Critical)

            ExitPoint()
        Else
            Grid.Rows = Grid.Rows + 1
            Grid.TextMatrix(Grid.Rows - 1, Grid.FixedCols - 1) = "TOTAL :->"
            Grid.Row = 0 : Grid.Col = 0
        End If
    End Sub

    Private Sub FillGrid()
        ' Without display permission the grid stays as ClearGridData left it.
        If Perm.Display <> "Y" Then
            MsgBox("You are not authorised to display G.P.F. Details.", MsgBoxStyle.Information) : Exit Sub
        End If

        ' Nothing is filled without a loaded employee name or with a year below 1958.
        If Trim(txtName.Text) = "" Or Val(txtYear.Text) < 1958 Then Exit Sub


        Dim FirstMonthOfGPFAcNo As Byte = 0, FirstYearOfGPFAcNo As Integer = 0
        Get_Month_Year_OfFirstPayBill(FirstMonthOfGPFAcNo, FirstYearOfGPFAcNo, txtEmpID.Text)
        ' A first month of 0 means no first pay bill was found, so the grid stays empty. A year
        ' before the first pay bill's year is also skipped when that bill's month is on or after
        ' the start month.
        If FirstMonthOfGPFAcNo = 0 Then Exit Sub
        If Val(txtYear.Text) < FirstYearOfGPFAcNo And FirstMonthOfGPFAcNo >= G__STARTMONTHOFYEAR Then Exit Sub

        Dim LastMonthOfGPFAcNo As Byte = 0, LastYearOfGPFAcNo As Integer = 0
        Get_Month_Year_OfLastPayBill(LastMonthOfGPFAcNo, LastYearOfGPFAcNo, txtEmpID.Text)
        ' The stop point is the month after the last pay bill, matching the grid's one-month
        ' shift. For example, a last bill in month 12 of Y stops after month 1 of Y+1, and any
        ' later rows stay blank.
        If LastMonthOfGPFAcNo = 12 Then
            LastMonthOfGPFAcNo = 1 : LastYearOfGPFAcNo = LastYearOfGPFAcNo + 1
        Else
            LastMonthOfGPFAcNo = LastMonthOfGPFAcNo + 1
        End If


        Dim i As Integer = Grid.FixedRows
        Dim j As Integer

        Dim str1 As String
        Do While i < Grid.Rows - 1
            For j = Grid.FixedCols To Grid.Cols - 1
                ' Blank heads show their stored entry. Built-in heads of type "X" show text, and
                ' all other heads show a number formatted to two decimals.
                If Trim(Grid.TextMatrix(3, j)) <> "<Blank Head>" Then
                    If IsBuiltInGPFHead(Trim(Grid.TextMatrix(0, j))) = True And Trim(GetGPFHeadType(Grid.TextMatrix(0, j))) = "X" Then

                        str1 = GetGPFHeadStringValue(Trim(Grid.TextMatrix(0, j)), txtEmpID.Text, Grid.TextMatrix(i, 3), Grid.TextMatrix(i, 4), cmbGPFRuleID.Text)
                        Grid.TextMatrix(i, j) = Trim(str1)

                    Else
                        Dim MyVal As Double = GetGPFHeadValue(Trim(Grid.TextMatrix(0, j)), txtEmpID.Text, Grid.TextMatrix(i, 3), Grid.TextMatrix(i, 4), cmbGPFRuleID.Text, 1)
                        Grid.TextMatrix(i, j) = FormatNum(MyVal, 2)
                    End If
                Else
                    str1 = GetBlankGPFPHTypeValue(cmbGPFRuleID.Text, txtEmpID.Text, Grid.TextMatrix(i, 3), Grid.TextMatrix(i, 4), Trim(Grid.TextMatrix(0, j)))
                    Grid.TextMatrix(i, j) = Trim(str1)
                End If
            Next j

            If Val(Grid.TextMatrix(i, 4)) = LastMonthOfGPFAcNo And Val(Grid.TextMatrix(i, 3)) = LastYearOfGPFAcNo Then
                Exit Do
            End If
            i = i + 1
        Loop

        ' Column totals are rebuilt from whatever the month rows now hold.
        CalculateColumnTotal()
    End Sub

    ''' <summary>
    ''' Clears every data cell, including the totals row, and the single footer data row. The layout
    ''' rows and columns are kept.
    ''' </summary>
    Private Sub ClearGridData()
        For i As Integer = Grid.FixedRows To Grid.Rows - 1
            For j As Integer = Grid.FixedCols To Grid.Cols - 1
                Grid.TextMatrix(i, j) = ""
            Next j
        Next i
        For j As Integer = Grid1.FixedCols To Grid1.Cols - 1
            Grid1.TextMatrix(Grid1.FixedRows, j) = ""
        Next j
    End Sub

    ''' <summary>
    ''' For each column flagged "Y" in row 1, sums the month rows through DeformatNum and writes the
    ''' total, to two decimals, into the last row. Unflagged columns keep an empty total cell.
    ''' </summary>
    Private Sub CalculateColumnTotal()
        Dim amount As Double = 0, i, j As Integer

        For j = Grid.FixedCols To Grid.Cols - 1
            If Trim(Grid.TextMatrix(1, j)) = "Y" Then
                amount = 0
                For i = Grid.FixedRows To Grid.Rows - 2
                    amount = amount + DeformatNum(Grid.TextMatrix(i, j))
                Next i

                Grid.TextMatrix(Grid.Rows - 1, j) = FormatNum(amount, 2)
            End If
        Next j
    End Sub

    Private Sub CalculateAnnualSummary(ByVal EmpID As Long, ByVal IntYear As Integer)
        ' Every figure starts at 0.00, so an early return shows zeros instead of the previous
        ' employee's figures.
        txtOpBal.Text = "0.00"
        lblInterestRate.Text = "0.00"
        txtAnnualDeduction.Text = "0.00"
        txtInterestOnOpBal.Text = "0.00"
        txtInterestOnAnnualDeduction.Text = "0.00"
        txtLoanInCurrentYear.Text = "0.00"
        txtTotalAmount.Text = "0.00"
        lblAdjustment.Text = "0.00"
        txtTotalDeduction.Text = "0.00"
        txtClosingBal.Text = "0.00"


        Dim FirstMonthOfGPFAcNo As Byte = 0, FirstYearOfGPFAcNo As Integer = 0
        Get_Month_Year_OfFirstPayBill(FirstMonthOfGPFAcNo, FirstYearOfGPFAcNo, txtEmpID.Text)
        If FirstMonthOfGPFAcNo = 0 Then Exit Sub

        ' YDt1 is the month of the first pay bill. SDt1 and EDt1 are the first and last months of
        ' the year; start month 1 gives January to December. An account that opens after the year
        ' returns with zeros.
        Dim YDt1 As Date = New Date(FirstYearOfGPFAcNo, FirstMonthOfGPFAcNo, 1)
        Dim SDt1 As Date = New Date(IntYear, G__STARTMONTHOFYEAR, 1)
        Dim EDt1 As Date
        If G__STARTMONTHOFYEAR = 1 Then
            EDt1 = New Date(IntYear, 12, 1)
        Else
            EDt1 = New Date(IntYear + 1, G__STARTMONTHOFYEAR - 1, 1)
        End If
        If YDt1 > EDt1 Then Exit Sub

        Dim FM As Byte, FY As Integer
        Dim TM As Byte, TY As Integer
        ' The range starts at the first pay bill if it falls inside the year, and otherwise at the
        ' start month. Both ends are then moved one month forward to match the grid rows. For
        ' example, with start month 4, year Y and an earlier first bill, the range starts at month
        ' 5 of Y.
        If (YDt1 >= SDt1 And YDt1 <= EDt1) Then
            FM = FirstMonthOfGPFAcNo : FY = FirstYearOfGPFAcNo
        Else
            FM = G__STARTMONTHOFYEAR : FY = IntYear
        End If
        If FM = 12 Then
            FM = 1 : FY = FY + 1
        Else
            FM = FM + 1
        End If

        Dim LastMonthOfGPFAcNo As Byte = 0, LastYearOfGPFAcNo As Integer = 0
        Get_Month_Year_OfLastPayBill(LastMonthOfGPFAcNo, LastYearOfGPFAcNo, txtEmpID.Text)
        YDt1 = New Date(LastYearOfGPFAcNo, LastMonthOfGPFAcNo, 1)
        ' The range ends at the last pay bill if it falls inside the year, and otherwise at the
        ' year's last month. With start month 4, a later last bill gives month 3 of Y+1, which the
        ' shift turns into month 4 of Y+1.
        If YDt1 >= SDt1 And YDt1 <= EDt1 Then
            TM = LastMonthOfGPFAcNo : TY = LastYearOfGPFAcNo
        Else
            If G__STARTMONTHOFYEAR = 1 Then
                TM = 12 : TY = Val(txtYear.Text)
            Else
                TM = G__STARTMONTHOFYEAR - 1
                TY = IntYear + 1
            End If
        End If
        If TM = 12 Then
            TM = 1 : TY = TY + 1
        Else
            TM = TM + 1
        End If

        txtOpBal.Text = MFNum(GetGPFOpeningBalance(EmpID, IntYear))
        lblInterestRate.Text = GetGPFInterestLabel(IntYear)
        ' The annual addition is the deductions plus the loan recoveries over the same FM/FY to
        ' TM/TY range.
        txtAnnualDeduction.Text = MFNum(GetTotalGPFDeduction(EmpID, FM, FY, TM, TY) + GetTotalRecoveryOfLoanOnGPF(EmpID, FM, FY, TM, TY))

        Dim gpfFinalPayDt As Date = Nothing
        Dim blnCalculationNeed As Boolean = True
        ' Once a final payment exists and its year is not after the end year, interest on the
        ' opening balance is set to zero. The interest on deductions is still fetched.
        If isPaidFinalGFF(EmpID) = True Then
            gpfFinalPayDt = getGPFFinalPayDt(EmpID)
            If Val(txtYearTo.Text) >= gpfFinalPayDt.Year Then
                blnCalculationNeed = False
            End If
        End If
        If blnCalculationNeed = True Then
            txtInterestOnOpBal.Text = MFNum(GetInterestOfOpeningBalance(CDbl(MFNum(txtOpBal.Text)), IntYear, G__STARTMONTHOFYEAR + 1, G__STARTMONTHOFYEAR))
        Else
            txtInterestOnOpBal.Text = MFNum(0)
        End If
        txtInterestOnAnnualDeduction.Text = MFNum(GetGPFInterestAmount(EmpID, IntYear))
        txtLoanInCurrentYear.Text = MFNum(GetTotalLoanOnGPF(EmpID, FM, FY, TM, TY))
        lblAdjustment.Text = MFNum(getInterestAdjustment(EmpID, IntYear))
        lblDesc.Text = Trim(getAdjustmentDesc(EmpID, IntYear))
        ' Total = opening balance + annual deduction + both interest figures + adjustment. The
        ' deductions are the year's loans. The closing balance is total minus deductions, rounded
        ' to a whole amount with halves rounded away from zero; for example, 1250.50 − 200.00
        ' gives 1051.
        txtTotalAmount.Text = MFNum(MSNum(txtOpBal.Text) + MSNum(txtAnnualDeduction.Text) + MSNum(txtInterestOnOpBal.Text) + MSNum(txtInterestOnAnnualDeduction.Text) + MSNum(lblAdjustment.Text))
        txtTotalDeduction.Text = txtLoanInCurrentYear.Text
        txtClosingBal.Text = MFNum(Math.Round(MSNum(txtTotalAmount.Text) - MSNum(txtTotalDeduction.Text), 0, MidpointRounding.AwayFromZero))
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        SaveData()
    End Sub

    Private Sub cmdSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSetup.Click
        ' Opens the setup dialog under the same "G.P.F. Register" key that PrintReport reads.
        Dim FrmReportSetup As New frmReportSetupDialog
        FrmReportSetup.strSource = "G.P.F. Register"
        FrmReportSetup.ShowDialog()
        FrmReportSetup = Nothing
    End Sub

    Private Sub cmbExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbExit.Click
        txtEmpID.Text = "" : txtYear.Text = ""

        ExitPoint()
    End Sub

    Private Sub SetText()
        ' Places TxtTemp exactly over the current cell by dividing the grid's cell measures by 15.
        ' Columns below 6 are never overlaid.
        If Grid.Col < 6 Then Exit Sub

        TxtTemp.Top = Me.Grid.Top + Grid.CellTop / 15
        TxtTemp.Left = Me.Grid.Left + Grid.CellLeft / 15
        TxtTemp.Width = Grid.CellWidth / 15
        TxtTemp.Height = Grid.CellHeight / 15
        TxtTemp.BringToFront()
    End Sub

    Private Sub Grid_EnterCell(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Grid.EnterCell
        ' Only blank-head columns get the editor, so every other cell stays read-only.
        If Trim(Grid.TextMatrix(3, Grid.Col)) = "<Blank Head>" Then
            TxtTemp.Visible = True
            SetText()
            TxtTemp.Text = Grid.TextMatrix(Grid.Row, Grid.Col)
            TxtTemp.Focus()
        End If
    End Sub

    Private Sub Grid_LeaveCell(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Grid.LeaveCell
        TxtTemp.Visible = False
    End Sub

    Private Sub TxtTemp_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtTemp.TextChanged
        ' Every change is copied into the current cell, so SaveData reads edited values straight
        ' from the grid.
        Grid.TextMatrix(Grid.Row, Grid.Col) = TxtTemp.Text
    End Sub

    ''' <summary>
    ''' Builds the footer grid in the same way as SetGrid, but all six layout columns are hidden.
    ''' Row 1 holds each column's alignment text, and rows 5 and 6 are visible for the titles and
    ''' the single data row.
    ''' </summary>
    Private Sub SetGrid1()
        Dim MyConn = New OleDb.OleDbConnection
        MyConn.ConnectionString = ConString
        MyConn.Open()

        Grid1.Clear()
        Grid1.Cols = 6
        Grid1.Rows = 7

        Grid1.RowHeight(0) = 0
        Grid1.RowHeight(1) = 0
        Grid1.RowHeight(2) = 0
        Grid1.RowHeight(3) = 0
        Grid1.RowHeight(4) = 0
        Grid1.RowHeight(5) = 800
        Grid1.RowHeight(6) = 800

        Grid1.ColWidth(0) = 0
        Grid1.ColWidth(1) = 0
        Grid1.ColWidth(2) = 0
        Grid1.ColWidth(3) = 0
        Grid1.ColWidth(4) = 0
        Grid1.ColWidth(5) = 0

        Dim cmd1 As OleDb.OleDbCommand
        Dim dtRd1 As OleDb.OleDbDataReader
        cmd1 = New OleDb.OleDbCommand("Select GPFFooterHeadID,GPFFooterHead_Title,ColumnAllignment,ColumnWidth,Expression From PS_GPFFooterHeadSetting Where GPFRuleID=? And IsPrintInGPGRegister='Y' Order By GPFFooterHead_SeqNo", MyConn)
        cmd1.Parameters.Add(New OleDb.OleDbParameter("@GPFRuleID", Trim(cmbGPFRuleID.Text)))
        dtRd1 = cmd1.ExecuteReader

        Do While dtRd1.Read
            Grid1.Cols = Grid1.Cols + 1
            Grid1.TextMatrix(0, Grid1.Cols - 1) = dtRd1.GetString(0)
            Grid1.TextMatrix(1, Grid1.Cols - 1) = dtRd1.GetString(2)
            Grid1.TextMatrix(2, Grid1.Cols - 1) = dtRd1.GetInt64(3)
            Grid1.TextMatrix(3, Grid1.Cols - 1) = dtRd1.GetString(4)
            Grid1.TextMatrix(4, Grid1.Cols - 1) = GetGPFFooterHeadType(dtRd1.GetString(0))
            Grid1.TextMatrix(5, Grid1.Cols - 1) = dtRd1.GetString(1)

            Grid1.ColWidth(Grid1.Cols - 1) = dtRd1.GetInt64(3)
        Loop
        cmd1 = Nothing
        MyConn.Close()

        ' If the rule has no footer heads, the grid is hidden and the form closes.
        If Grid1.Cols <= Grid1.FixedCols Then
            Grid1.Hide()
            ExitPoint()
        Else
            Grid1.Row = 0 : Grid1.Col = 0
        End If
    End Sub

    Private Sub FillGrid1()
        ' Uses the same guards as FillGrid. Footer values are keyed by employee, year and rule,
        ' and 0 is passed where the month grid passes a month.
        If Trim(txtName.Text) = "" Or Val(txtYear.Text) < 1958 Then Exit Sub

        Dim FirstMonthOfGPFAcNo As Byte = 0, FirstYearOfGPFAcNo As Integer = 0
        Get_Month_Year_OfFirstPayBill(FirstMonthOfGPFAcNo, FirstYearOfGPFAcNo, txtEmpID.Text)
        If FirstMonthOfGPFAcNo = 0 Then Exit Sub
        If Val(txtYear.Text) < FirstYearOfGPFAcNo And FirstMonthOfGPFAcNo >= G__STARTMONTHOFYEAR Then Exit Sub

        Dim LastMonthOfGPFAcNo As Byte = 0, LastYearOfGPFAcNo As Integer = 0
        Get_Month_Year_OfLastPayBill(LastMonthOfGPFAcNo, LastYearOfGPFAcNo, txtEmpID.Text)


        Dim i As Integer = Grid1.FixedRows
        Dim j As Integer
        Dim str1 As String
        Do While i < Grid1.Rows
            For j = Grid1.FixedCols To Grid1.Cols - 1
                ' Chooses the same three sources as the month grid: a stored entry, a text value
                ' or a two-decimal number.
                If Trim(Grid1.TextMatrix(3, j)) <> "<Blank Head>" Then
                    If IsBuiltInGPFFooterHead(Trim(Grid1.TextMatrix(0, j))) = True And Trim(GetGPFFooterHeadType(Grid1.TextMatrix(0, j))) = "X" Then

                        str1 = GetGPFFooterHeadStringValue(Trim(Grid1.TextMatrix(0, j)), txtEmpID.Text, txtYear.Text, 0, cmbGPFRuleID.Text)
                        Grid1.TextMatrix(i, j) = Trim(str1)

                    Else
                        Dim MyVal As Double = GetGPFFooterHeadValue(Trim(Grid1.TextMatrix(0, j)), txtEmpID.Text, txtYear.Text, 0, cmbGPFRuleID.Text)
                        Grid1.TextMatrix(i, j) = FormatNum(MyVal, 2)
                    End If

                Else
                    str1 = GetBlankGPFFooterPHTypeValue(cmbGPFRuleID.Text, txtEmpID.Text, txtYear.Text, Trim(Grid1.TextMatrix(0, j)))
                    Grid1.TextMatrix(i, j) = Trim(str1)
                End If
            Next j

            i = i + 1
        Loop
    End Sub

    Private Sub SetText1()
        ' Same placement as SetText, applied to the footer editor.
        If Grid1.Col < 6 Then Exit Sub

        TxtTemp1.Top = Me.Grid1.Top + Grid1.CellTop / 15
        TxtTemp1.Left = Me.Grid1.Left + Grid1.CellLeft / 15
        TxtTemp1.Width = Grid1.CellWidth / 15
        TxtTemp1.Height = Grid1.CellHeight / 15
        TxtTemp1.BringToFront()
    End Sub

    Private Sub Grid1_EnterCell(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Grid1.EnterCell
        ' Only blank-head footer columns get the editor.
        If Trim(Grid1.TextMatrix(3, Grid1.Col)) = "<Blank Head>" Then
            TxtTemp1.Visible = True
            SetText1()
            TxtTemp1.Text = Grid1.TextMatrix(Grid1.Row, Grid1.Col)
            TxtTemp1.Focus()
        End If
    End Sub

    Private Sub Grid1_LeaveCell(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Grid1.LeaveCell
        TxtTemp1.Visible = False
    End Sub

    Private Sub TxtTemp1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtTemp1.TextChanged
        ' Copies edits into the current footer cell so that SaveData inserts them.
        Grid1.TextMatrix(Grid1.Row, Grid1.Col) = TxtTemp1.Text
    End Sub

    Private Sub cmdPageSetting_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPageSetting.Click
        ' Page settings are kept under the same "G.P.F. Register" key as the print dialogs.
        Dim PS As New IntactPrinting.PrinterSetup("G.P.F. Register", PD)
        PS.ShowPageSetupDialog()
    End Sub

    Private Sub cmdPrintReport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrintReport.Click
        ' Uses the same checks as print preview. PrintReport runs first to load the settings, and
        ' the permission is checked again because PrintReport only shows a refusal and returns.
        If Trim(txtName.Text) = "" Then
            MsgBox("Wrong Employee ID.", MsgBoxStyle.Critical)

            txtEmpID.Focus()
            Exit Sub
        End If

        If Trim(txtYear.Text) = "" Then
            MsgBox("Year Should Not Be Blank.", MsgBoxStyle.Critical)
            txtYear.Focus()

            Exit Sub
        End If

        If Trim(cmbGPFRuleID.Text) = "" Then
            MsgBox("Not Any Pay Rule Is Created. First Create Pay Rule From Create Pay Rule Menu Option.", MsgBoxStyle.Critical)
            txtYear.Focus()

            Exit Sub
        End If

        PrintReport()
        If Perm.Print <> "Y" Then Exit Sub

        Dim PS As New IntactPrinting.PrinterSetup("G.P.F. Register", PD)
        PS.ShowPrintDialog()
    End Sub

    Private Sub cmdPrintPreview_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrintPreview.Click
        ' The dialog runs PD_PrintPage for the preview, so the same report permissions apply.
        If Trim(txtName.Text) = "" Then
            MsgBox("Wrong Employee ID.", MsgBoxStyle.Critical)

            txtEmpID.Focus()
            Exit Sub
        End If

        If Trim(txtYear.Text) = "" Then
            MsgBox("Year Should Not Be Blank.", MsgBoxStyle.Critical)
            txtYear.Focus()

            Exit Sub
        End If

        If Trim(cmbGPFRuleID.Text) = "" Then
            MsgBox("Not Any Pay Rule Is Created. First Create Pay Rule From Create Pay Rule Menu Option.", MsgBoxStyle.Critical)
            txtYear.Focus()

            Exit Sub
        End If

        PrintReport()
        If Perm.Print <> "Y" Then Exit Sub

        Dim PS As New IntactPrinting.PrinterSetup("G.P.F. Register", PD)
        PS.ShowPrintPreviewDialog()
    End Sub

End Class
