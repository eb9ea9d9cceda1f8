' Prints monthly pay slips to the PD print document, one slip per ticked employee. On load, and
' whenever the month picker loses focus, two picker forms are filled by SQL for that month: one
' with the employees paid in it, the other with pay heads plus cash, G.P.F., income tax, NPS and
' deduction postings. Before a print, SetGrid copies the ticked heads into the hidden Grid, with
' earnings and deductions side by side. PrintReport then loads font, ratio and gap settings stored
' under "Pay_Slip". PD_PrintPage walks the employee list and reads each amount from the database
' by the head's marker. It carries its position (iRow, YCo_ordinate, the header flags) across page
' calls in form fields.
Imports CommonLibrary
Imports ADODB
Imports DatabaseLibrary


Public Class frmPaySlip
    ''' <summary>
    ''' Permission object checked for Display, Print and PrintDuplicate; each must be "Y" or
    ''' printing stops with a message.
    ''' </summary>
    Dim Perm As New PermissionOnCCC(1050)
    ''' <summary>
    ''' Helper holding a print cursor: StartPrintFrom sets it, NewLine advances it, PrintField draws
    ''' at it and CurLine reads it back, which is how YCo_ordinate is brought back in step after
    ''' table rows.
    ''' </summary>
    Dim prnObj As New PrintReport
    Dim Page As Long
    Dim MyFont As Font
    Dim MyTempFont As Font
    ''' <summary>
    ''' IsReportHeader is True only before the first page of a run; PD_PrintPage uses it to reset
    ''' counters and measure the table width once, so later pages keep iRow and the widths.
    ''' </summary>
    Dim IsReportHeader As Boolean
    Dim IsPageHeader As Boolean
    Dim IsReportFooter As Boolean
    Dim IsPageFooter As Boolean
    Dim LinePerPage As Single
    ''' <summary>
    ''' Vertical pen position on the current page, advanced by each drawn line and reset to the top
    ''' margin when a new page is requested.
    ''' </summary>
    Dim YCo_ordinate As Single
    Dim LeftMarg As Single
    Dim RightMarg As Single
    Dim HeightOfNextLine As Single
    Dim LeftAline As New StringFormat
    Dim CenterAline As New StringFormat
    Dim RightAline As New StringFormat
    ''' <summary>
    ''' Set to 1 while a print run may draw slips; PD_PrintPage draws nothing for any other value.
    ''' </summary>
    Dim RepSection As Byte
    Dim strCond As String
    Dim strFixCond As String
    Dim AligmentPara As Byte

    Dim actual As SizeF
    ''' <summary>
    ''' Divisor that turns the widths stored in row 2 of Grid into printer units; being a Byte it
    ''' holds only 0 to 255.
    ''' </summary>
    Dim PrnPixelRatioX As Byte
    Dim NormalFontSize As Integer
    Dim NormalFontFace As String
    ''' <summary>
    ''' VLine_XL is the right edge of the slip table and VLine_XL_Half the width of each of its two
    ''' halves; VLine_Y1 and VLine_Y2 bound the vertical lines of the block being boxed.
    ''' </summary>
    Dim VLine_Y1, VLine_Y2, VLine_X, VLine_XL, VLine_XL_Half As Single

    ''' <summary>
    ''' Key under which every print setup value of this report is read and saved, set to "Pay_Slip"
    ''' on load.
    ''' </summary>
    Dim strPrintSetupSource As String
    ''' <summary>
    ''' Gaps read from print setup: GapHeader goes before the table, GapFooter before the footer
    ''' lines, iSigGap before the bold footer lines and iSlipGap between slips; all are applied
    ''' through prnObj.NewLine.
    ''' </summary>
    Dim GapHeader, GapFooter As Integer
    Dim FromMonth, ToMonth As Byte
    Dim FromYear, ToYear As Integer

    Dim iRR, iCC As Integer
    ''' <summary>
    ''' Picker forms kept as fields and reused by every dialog show and every print, so printing
    ''' reads whatever rows are ticked in them at that time.
    ''' </summary>
    Dim frmObjEmpList As frmEmployeeList
    Dim frmObjPHHeads As frmHeadList
    ''' <summary>
    ''' Index of the employee row to print next; it persists across PrintPage calls so the next page
    ''' resumes after the last slip drawn.
    ''' </summary>
    Dim iRow As Integer
    Dim empID As Long
    ''' <summary>
    ''' Running totals for the slip being drawn, cleared after its net amount is printed so each
    ''' employee starts from zero.
    ''' </summary>
    Dim dblValue, TotEarn, TotDeduction As Double
    Dim iSigGap, iSlipGap As Integer
    Dim tmpStr As String
    ''' <summary>
    ''' The two picker forms must exist before the refresh calls, since those assign each form's
    ''' SqlStatement and reload it for the month in dtMonYear.
    ''' </summary>
    Private Sub frmGpfSlip_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Grid.Visible = False
        strPrintSetupSource = "Pay_Slip"

        frmObjEmpList = New frmEmployeeList
        RefreshEmpList()

        frmObjPHHeads = New frmHeadList
        frmObjPHHeads.strCallFrom = "SalaryStatement"
        RefreshPHList()
    End Sub

    ''' <summary>
    ''' Esc closes the form, and Enter is turned into Tab so the user can move between controls with
    ''' Enter.
    ''' </summary>
    Private Sub frmGpfSlip_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        If KeyAscii = 27 Then 'press esc key
            ExitPoint()
        ElseIf KeyAscii = 13 Then ' press Enter key
            System.Windows.Forms.SendKeys.Send("{TAB}")
        End If

        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Builds the hidden layout Grid that PD_PrintPage walks. Rows 0 to 4 and columns 0 to 4 are
    ''' hidden holders: row 2 carries each printed column's width, row 4 a type code and row 5 the
    ''' captions. Printed columns 5 to 8 are earning title, earning amount, deduction title and
    ''' deduction amount. In each data row, columns 0, 2 and 5 hold an earning head's ID, marker and
    ''' title, and columns 1, 3 and 7 do the same for a deduction.
    ''' </summary>
    Private Sub SetGrid()
        Me.Grid.Clear()
        Me.Grid.Cols = 9
        Me.Grid.Rows = 7
        Me.Grid.RowHeight(0) = 0
        Me.Grid.RowHeight(1) = 0
        Me.Grid.RowHeight(2) = 0
        Me.Grid.RowHeight(3) = 0
        Me.Grid.RowHeight(4) = 0
        Me.Grid.RowHeight(5) = 800
        Me.Grid.ColWidth(0) = 0
        Me.Grid.ColWidth(1) = 0
        Me.Grid.ColWidth(2) = 0
        Me.Grid.ColWidth(3) = 0
        Me.Grid.ColWidth(4) = 0
        Me.Grid.ColWidth(5) = 800

        Dim i, iE, iD As Integer
        ' iE and iD are separate row counters, so earnings and deductions fill side by side from
        ' row 6 and the row count follows the longer list.
        iE = 6 : iD = 6
        ' Only case 1 does any work, so the header cells are written once.
        For i = 0 To 6
            Select Case i
                Case 1
                    Me.Grid.TextMatrix(5, 5) = "IHeads"
                    Me.Grid.TextMatrix(2, 5) = 1500
                    Me.Grid.TextMatrix(4, 5) = "S__"
                    Me.Grid.TextMatrix(5, 6) = "Amount"
                    Me.Grid.TextMatrix(2, 6) = 1500
                    Me.Grid.TextMatrix(4, 6) = "N__"

                    Me.Grid.TextMatrix(5, 7) = "DHeads"
                    Me.Grid.TextMatrix(2, 7) = 1500
                    Me.Grid.TextMatrix(4, 7) = "S__"
                    Me.Grid.TextMatrix(5, 8) = "Amount"
                    Me.Grid.TextMatrix(2, 8) = 1500
                    Me.Grid.TextMatrix(4, 8) = "N__"
            End Select
        Next
        ShowWaitWindow()

        ' A ticked head goes to the earning side when its type in column 4 is NI_, and to the
        ' deduction side for every other type.
        For i = 0 To Me.frmObjPHHeads.Grid.RowCount - 1
            If Me.frmObjPHHeads.Grid.Item(3, i).Value = True Then
                If Trim(Me.frmObjPHHeads.Grid.Item(4, i).Value) = "NI_" Then
                    Me.Grid.TextMatrix(iE, 0) = Me.frmObjPHHeads.Grid.Item(1, i).Value
                    Me.Grid.TextMatrix(iE, 2) = Me.frmObjPHHeads.Grid.Item(5, i).Value
                    Me.Grid.TextMatrix(iE, 5) = Me.frmObjPHHeads.Grid.Item(2, i).Value
                    ' A row is added whenever a counter reaches the last row, which always leaves
                    ' one spare empty row that the trim after the loop removes. Example: three
                    ' earnings and two deductions grow Rows from 7 to 10, then trim to 9, leaving
                    ' data in rows 6 to 8.
                    If iE >= Me.Grid.Rows - 1 Then
                        Me.Grid.Rows = Me.Grid.Rows + 1
                    End If
                    iE = iE + 1
                Else
                    Me.Grid.TextMatrix(iD, 1) = Me.frmObjPHHeads.Grid.Item(1, i).Value
                    Me.Grid.TextMatrix(iD, 3) = Me.frmObjPHHeads.Grid.Item(5, i).Value
                    Me.Grid.TextMatrix(iD, 7) = Me.frmObjPHHeads.Grid.Item(2, i).Value
                    If iD >= Me.Grid.Rows - 1 Then
                        Me.Grid.Rows = Me.Grid.Rows + 1
                    End If
                    iD = iD + 1
                End If
            End If
        Next
        ' With no ticked heads this leaves 6 rows, which the print buttons compare against
        ' FixedRows before going on.
        Me.Grid.Rows = Me.Grid.Rows - 1
        HideWaitWindow()
    End Sub

    Private Sub cmbExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbExit.Click
        ExitPoint()
    End Sub

    ''' <summary>
    ''' Blank or whitespace-only text yields 0 instead of being passed to DeformatNum.
    ''' </summary>
    Private Function MSNum(ByVal strNum As String) As Double
        If Trim(strNum) = "" Then
            MSNum = 0
        Else
            MSNum = DeformatNum(strNum)
        End If
    End Function

    ''' <summary>
    ''' Zero is shown as the fixed text 0.00; other values go through FormatNum with two decimals.
    ''' </summary>
    Private Function MFNum(ByVal dblNum As Double) As String
        If dblNum = 0 Then
            MFNum = "0.00"
        Else
            MFNum = FormatNum(dblNum, 2)
        End If
    End Function

    Private Sub ExitPoint()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Called by PD once per page. It resumes at iRow and draws slips until one of the same height
    ''' would no longer fit. It then either requests another page, or finishes and resets the run
    ''' flags so the next print or preview starts over.
    ''' </summary>
    Private Sub PD_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PD.PrintPage
        If RepSection = 1 Then
            ' All three permissions are needed, including the duplicate print right; failing any
            ' one shows a message and ends the page with nothing drawn.
            If Perm.Display <> "Y" Then
                MsgBox("You are not authorised to show this report.", MsgBoxStyle.Information)
                Exit Sub
            ElseIf Perm.Print <> "Y" Then
                MsgBox("You are not authorised to print this report.", MsgBoxStyle.Information)
                Exit Sub
            ElseIf Perm.PrintDuplicate <> "Y" Then
                MsgBox("You are not authorised to print duplicate copy of this report.", MsgBoxStyle.Information)
                Exit Sub
            Else
                ' First page of a run only: later pages skip this block so iRow, Page and the
                ' measured widths carry over.
                If IsReportHeader = True Then
                    MyFont = Nothing
                    MyFont = New Font(NormalFontFace, NormalFontSize, FontStyle.Regular, GraphicsUnit.Pixel)
                    HeightOfNextLine = MyFont.GetHeight(e.Graphics)

                    YCo_ordinate = e.MarginBounds.Top
                    LeftMarg = e.MarginBounds.Left
                    Page = 1
                    iRow = 0
                    TotEarn = 0
                    TotDeduction = 0
                    ' Sums the row 2 widths, from column FixedCols − 1 onward, of columns with a
                    ' positive width, each divided by PrnPixelRatioX plus 5 padding. Example: four
                    ' columns of 1500 with ratio 15 and left margin 100 give 100 + 4 × 105 = 520,
                    ' then 523, and each half is (523 − 100 + 3) / 2 = 213.
                    iCC = Me.Grid.FixedCols - 1
                    VLine_XL = LeftMarg
                    While iCC < Me.Grid.Cols
                        If Val(Me.Grid.TextMatrix(2, iCC)) > 0 Then
                            VLine_XL = VLine_XL + Val(Trim(Me.Grid.TextMatrix(2, iCC)) / PrnPixelRatioX) + 5
                        End If
                        iCC = iCC + 1
                    End While
                    VLine_XL = VLine_XL + 3
                    VLine_XL_Half = (VLine_XL - LeftMarg + 3) / 2
                    IsReportHeader = False
                End If

                ' IsPageHeader is only cleared here; no separate page header is drawn.
                If IsPageHeader = True Then
                    IsPageHeader = False
                End If
                prnObj.StartPrintFrom(LeftMarg + 5, YCo_ordinate)

                While iRow < Me.frmObjEmpList.Grid.RowCount
                    ' Employee rows are ticked in column 4 and carry the employee ID in column 1.
                    If Me.frmObjEmpList.Grid.Item(4, iRow).Value = True Then
                        empID = Me.frmObjEmpList.Grid.Item(1, iRow).Value
                        ' SlipTop records where this slip starts so its height can be measured
                        ' after the footer lines.
                        Dim SlipTop As Single = YCo_ordinate
                        Dim SlipHeight As Single

                        ' Each heading size gets a fresh font, and the previous font is disposed
                        ' first.
                        If MyTempFont IsNot Nothing Then MyTempFont.Dispose()
                        MyTempFont = Nothing
                        MyTempFont = New Font(NormalFontFace, NormalFontSize + 6, FontStyle.Bold, GraphicsUnit.Pixel)
                        e.Graphics.DrawString("Pay Slip", MyTempFont, System.Drawing.Brushes.Black, New RectangleF(LeftMarg, YCo_ordinate, VLine_XL - LeftMarg, MyTempFont.GetHeight(e.Graphics)), CenterAline)
                        YCo_ordinate = YCo_ordinate + MyTempFont.GetHeight(e.Graphics)

                        If MyTempFont IsNot Nothing Then MyTempFont.Dispose()
                        MyTempFont = Nothing
                        MyTempFont = New Font(NormalFontFace, NormalFontSize + 4, FontStyle.Bold, GraphicsUnit.Pixel)
                        e.Graphics.DrawString("Month: " & Format(Me.dtMonYear.Value, "MMM-yyyy"), MyTempFont, System.Drawing.Brushes.Black, New RectangleF(LeftMarg, YCo_ordinate, VLine_XL - LeftMarg, MyTempFont.GetHeight(e.Graphics)), CenterAline)
                        YCo_ordinate = YCo_ordinate + MyTempFont.GetHeight(e.Graphics)

                        If MyTempFont IsNot Nothing Then MyTempFont.Dispose()
                        MyTempFont = Nothing
                        MyTempFont = New Font(NormalFontFace, NormalFontSize + 2, FontStyle.Bold, GraphicsUnit.Pixel)
                        e.Graphics.DrawString(Trim(G__COMPANYNAME) & ", " & Trim(G__COMPANYADDRESSLINE1) & ", " & Trim(G__COMPANYADDRESSLINE2), MyTempFont, System.Drawing.Brushes.Black, New RectangleF(LeftMarg, YCo_ordinate, VLine_XL - LeftMarg, MyTempFont.GetHeight(e.Graphics)), CenterAline)
                        YCo_ordinate = YCo_ordinate + MyTempFont.GetHeight(e.Graphics)

                        ' Name and designation share one line: the name is drawn at the left
                        ' margin and the designation right-aligned across the table width.
                        e.Graphics.DrawString("Employee Name: " & GetEmpNameToEmpID(empID), MyTempFont, System.Drawing.Brushes.Black, LeftMarg, YCo_ordinate)
                        e.Graphics.DrawString("Designation: " & GetEmpDesignationToEmpID(empID), MyTempFont, System.Drawing.Brushes.Black, New RectangleF(LeftMarg, YCo_ordinate, VLine_XL - LeftMarg, MyTempFont.GetHeight(e.Graphics)), RightAline)
                        YCo_ordinate = YCo_ordinate + MyTempFont.GetHeight(e.Graphics)

                        ' The prnObj cursor restarts at the pen position so the GapHeader gap is
                        ' measured from there, then read back into YCo_ordinate.
                        prnObj.StartPrintFrom(LeftMarg, YCo_ordinate)
                        prnObj.NewLine(GapHeader)
                        YCo_ordinate = prnObj.CurLine
                        VLine_Y1 = YCo_ordinate
                        e.Graphics.DrawLine(Pens.Black, LeftMarg, YCo_ordinate, VLine_XL, YCo_ordinate)

                        YCo_ordinate = YCo_ordinate + MyTempFont.GetHeight(e.Graphics)
                        e.Graphics.DrawString("Earning", MyTempFont, System.Drawing.Brushes.Black, New RectangleF(LeftMarg, YCo_ordinate, VLine_XL_Half, MyTempFont.GetHeight(e.Graphics)), CenterAline)
                        e.Graphics.DrawString("Deduction", MyTempFont, System.Drawing.Brushes.Black, New RectangleF(VLine_XL_Half + LeftMarg, YCo_ordinate, VLine_XL_Half, MyTempFont.GetHeight(e.Graphics)), CenterAline)
                        YCo_ordinate = YCo_ordinate + MyTempFont.GetHeight(e.Graphics)

                        ' Boxes the Earning/Deduction heading with the left, middle and right
                        ' verticals and a bottom rule.
                        e.Graphics.DrawLine(Pens.Black, LeftMarg, VLine_Y1, LeftMarg, YCo_ordinate)
                        e.Graphics.DrawLine(Pens.Black, VLine_XL_Half + LeftMarg, VLine_Y1, VLine_XL_Half + LeftMarg, YCo_ordinate)
                        e.Graphics.DrawLine(Pens.Black, VLine_XL, VLine_Y1, VLine_XL, YCo_ordinate)
                        e.Graphics.DrawLine(Pens.Black, LeftMarg, YCo_ordinate, VLine_XL, YCo_ordinate)


                        VLine_Y1 = YCo_ordinate

                        prnObj.StartPrintFrom(LeftMarg + 5, YCo_ordinate)
                        ' Each layout row prints one earning and one deduction side by side. A
                        ' title comes from GetPHTitleOfEmpId for the employee and month, falling
                        ' back to the layout title when that is blank.
                        iRR = Me.Grid.FixedRows
                        While iRR < Me.Grid.Rows

                            dblValue = 0
                            tmpStr = GetPHTitleOfEmpId(empID, Me.dtMonYear.Value.Year, Me.dtMonYear.Value.Month, Trim(Me.Grid.TextMatrix(iRR, 0)))
                            If Trim(tmpStr) = "" Then tmpStr = Trim(Me.Grid.TextMatrix(iRR, 5))
                            prnObj.PrintField(e, tmpStr, Val(Trim(Me.Grid.TextMatrix(2, 5)) / PrnPixelRatioX), 5, 1, MyFont, System.Drawing.Brushes.Black)
                            ' An empty ID cell, where one side has fewer heads, prints the
                            ' fallback title and a zero amount and adds nothing to the totals.
                            ' Cash, G.P.F. and Income Tax IDs drop their two-character prefix with
                            ' Mid(..., 3) to give the ReferenceID built by RefreshPHList; other
                            ' heads pass the whole ID to GetPayHeadOldValue.
                            If Trim(Me.Grid.TextMatrix(iRR, 0)) <> "" Then
                                If Trim(Me.Grid.TextMatrix(iRR, 2)) = "<Cash>" Then
                                    dblValue = GetCashPostedAmtToEmployee(Trim(Mid(Me.Grid.TextMatrix(iRR, 0), 3)), empID, Me.dtMonYear.Value.Year, Me.dtMonYear.Value.Month)
                                ElseIf Trim(Me.Grid.TextMatrix(iRR, 2)) = "<G.P.F.>" Then
                                    dblValue = GetGPFPostedAmtToEmployee(Trim(Mid(Me.Grid.TextMatrix(iRR, 0), 3)), empID, Me.dtMonYear.Value.Year, Me.dtMonYear.Value.Month)
                                ElseIf Trim(Me.Grid.TextMatrix(iRR, 2)) = "<Income Tax>" Then
                                    dblValue = GetIncomeTaxPostedAmtToEmployee(Trim(Mid(Me.Grid.TextMatrix(iRR, 0), 3)), empID, Me.dtMonYear.Value.Year, Me.dtMonYear.Value.Month)
                                Else
                                    dblValue = GetPayHeadOldValue(Trim(Me.Grid.TextMatrix(iRR, 0)), empID, Me.dtMonYear.Value.Year, Me.dtMonYear.Value.Month)
                                End If
                                TotEarn = TotEarn + dblValue
                            End If
                            prnObj.PrintField(e, FormatNum(dblValue, 2), Val(Trim(Me.Grid.TextMatrix(2, 6)) / PrnPixelRatioX), 5, 3, MyFont, System.Drawing.Brushes.Black)


                            dblValue = 0
                            tmpStr = GetPHTitleOfEmpId(empID, Me.dtMonYear.Value.Year, Me.dtMonYear.Value.Month, Trim(Me.Grid.TextMatrix(iRR, 1)))
                            If Trim(tmpStr) = "" Then tmpStr = Trim(Me.Grid.TextMatrix(iRR, 7))
                            prnObj.PrintField(e, tmpStr, Val(Trim(Me.Grid.TextMatrix(2, 7)) / PrnPixelRatioX), 5, 1, MyFont, System.Drawing.Brushes.Black)
                            If Trim(Me.Grid.TextMatrix(iRR, 1)) <> "" Then
                                If Trim(Me.Grid.TextMatrix(iRR, 3)) = "<Cash>" Then
                                    dblValue = GetCashPostedAmtToEmployee(Trim(Mid(Me.Grid.TextMatrix(iRR, 1), 3)), empID, Me.dtMonYear.Value.Year, Me.dtMonYear.Value.Month)
                                ElseIf Trim(Me.Grid.TextMatrix(iRR, 3)) = "<G.P.F.>" Then
                                    dblValue = GetGPFPostedAmtToEmployee(Trim(Mid(Me.Grid.TextMatrix(iRR, 1), 3)), empID, Me.dtMonYear.Value.Year, Me.dtMonYear.Value.Month)
                                ElseIf Trim(Me.Grid.TextMatrix(iRR, 3)) = "<Income Tax>" Then
                                    dblValue = GetIncomeTaxPostedAmtToEmployee(Trim(Mid(Me.Grid.TextMatrix(iRR, 1), 3)), empID, Me.dtMonYear.Value.Year, Me.dtMonYear.Value.Month)
                                ElseIf Trim(Me.Grid.TextMatrix(iRR, 3)) = "<Deduction>" Then
                                    ' Deduction IDs are HeadDesc~ReferenceID as built in
                                    ' RefreshPHList; the part after the tilde is passed first and
                                    ' the part before it second. Example: "Loan~R7" passes "R7",
                                    ' then "Loan".
                                    dblValue = GetDeductionPostedAmtToEmployee(Mid(Trim(Me.Grid.TextMatrix(iRR, 1)), InStr(Trim(Me.Grid.TextMatrix(iRR, 1)), "~") + 1), Mid(Trim(Me.Grid.TextMatrix(iRR, 1)), 1, InStr(Trim(Me.Grid.TextMatrix(iRR, 1)), "~") - 1), empID, Me.dtMonYear.Value.Year, Me.dtMonYear.Value.Month)
                                ElseIf Trim(Me.Grid.TextMatrix(iRR, 3)) = "<NPS>" Then
                                    dblValue = GetNPSPostedAmtToEmployee(Trim(Mid(Me.Grid.TextMatrix(iRR, 1), 3)), empID, Me.dtMonYear.Value.Year, Me.dtMonYear.Value.Month)
                                Else
                                    dblValue = GetPayHeadOldValue(Trim(Me.Grid.TextMatrix(iRR, 1)), empID, Me.dtMonYear.Value.Year, Me.dtMonYear.Value.Month)
                                End If
                                TotDeduction = TotDeduction + dblValue
                            End If
                            prnObj.PrintField(e, FormatNum(dblValue, 2), Val(Trim(Me.Grid.TextMatrix(2, 8)) / PrnPixelRatioX), 5, 3, MyFont, System.Drawing.Brushes.Black)

                            ' Moves the prnObj cursor down to the next row of amounts.
                            prnObj.NewLine(10)
                            iRR = iRR + 1
                        End While

                        ' Draws the column separators of the amounts block from VLine_Y1 down to
                        ' the cursor. Each step adds a column's width over PrnPixelRatioX plus 5
                        ' and draws 3 units right of that; the right edge at VLine_XL and a bottom
                        ' rule follow.
                        iCC = Me.Grid.FixedCols - 1
                        VLine_X = LeftMarg
                        VLine_Y2 = prnObj.CurLine()
                        e.Graphics.DrawLine(Pens.Black, VLine_X, VLine_Y1, VLine_X, VLine_Y2)
                        While iCC < Me.Grid.Cols - 1
                            VLine_X = VLine_X + Val(Trim(Me.Grid.TextMatrix(2, iCC)) / PrnPixelRatioX) + 5
                            e.Graphics.DrawLine(Pens.Black, VLine_X + 3, VLine_Y1, VLine_X + 3, VLine_Y2)
                            iCC = iCC + 1
                        End While

                        e.Graphics.DrawLine(Pens.Black, VLine_XL, VLine_Y1, VLine_XL, VLine_Y2)
                        e.Graphics.DrawLine(Pens.Black, LeftMarg, VLine_Y2, VLine_XL, VLine_Y2)

                        ' The totals block starts where the amounts block ended.
                        VLine_Y1 = VLine_Y2
                        prnObj.NewLine(10)
                        YCo_ordinate = prnObj.CurLine

                        ' Labels are left-aligned and totals right-aligned inside the same half,
                        ' so both share one line.
                        e.Graphics.DrawString("Total Earning", MyTempFont, System.Drawing.Brushes.Black, New RectangleF(LeftMarg, YCo_ordinate, VLine_XL_Half, MyTempFont.GetHeight(e.Graphics)), LeftAline)
                        e.Graphics.DrawString(FormatNum(TotEarn, 2), MyTempFont, System.Drawing.Brushes.Black, New RectangleF(LeftMarg, YCo_ordinate, VLine_XL_Half, MyTempFont.GetHeight(e.Graphics)), RightAline)

                        e.Graphics.DrawString("Total Deduction", MyTempFont, System.Drawing.Brushes.Black, New RectangleF(VLine_XL_Half + LeftMarg, YCo_ordinate, VLine_XL_Half, MyTempFont.GetHeight(e.Graphics)), LeftAline)
                        e.Graphics.DrawString(FormatNum(TotDeduction, 2), MyTempFont, System.Drawing.Brushes.Black, New RectangleF(VLine_XL_Half + LeftMarg, YCo_ordinate, VLine_XL_Half, MyTempFont.GetHeight(e.Graphics)), RightAline)
                        YCo_ordinate = YCo_ordinate + MyTempFont.GetHeight(e.Graphics)

                        e.Graphics.DrawLine(Pens.Black, LeftMarg, VLine_Y1, LeftMarg, YCo_ordinate)
                        e.Graphics.DrawLine(Pens.Black, VLine_XL_Half + LeftMarg, VLine_Y1, VLine_XL_Half + LeftMarg, YCo_ordinate)
                        e.Graphics.DrawLine(Pens.Black, VLine_XL, VLine_Y1, VLine_XL, YCo_ordinate)
                        e.Graphics.DrawLine(Pens.Black, LeftMarg, YCo_ordinate, VLine_XL, YCo_ordinate)

                        ' Net Amount is TotEarn minus TotDeduction, drawn in a larger font in the
                        ' right half; for example, 25000 earned and 3000 deducted gives 22000.
                        e.Graphics.DrawString("Net Amount", MyTempFont, System.Drawing.Brushes.Black, New RectangleF(LeftMarg, YCo_ordinate, VLine_XL_Half, MyTempFont.GetHeight(e.Graphics)), LeftAline)


                        If MyTempFont IsNot Nothing Then MyTempFont.Dispose()
                        MyTempFont = Nothing
                        MyTempFont = New Font(NormalFontFace, NormalFontSize + 4, FontStyle.Bold, GraphicsUnit.Pixel)

                        e.Graphics.DrawString(FormatNum(TotEarn - TotDeduction, 2), MyTempFont, System.Drawing.Brushes.Black, New RectangleF(VLine_XL_Half + LeftMarg, YCo_ordinate, VLine_XL_Half, MyTempFont.GetHeight(e.Graphics)), RightAline)
                        YCo_ordinate = YCo_ordinate + MyTempFont.GetHeight(e.Graphics)
                        TotEarn = 0
                        TotDeduction = 0
                        e.Graphics.DrawLine(Pens.Black, LeftMarg, VLine_Y1, LeftMarg, YCo_ordinate)
                        e.Graphics.DrawLine(Pens.Black, VLine_XL, VLine_Y1, VLine_XL, YCo_ordinate)
                        e.Graphics.DrawLine(Pens.Black, LeftMarg, YCo_ordinate, VLine_XL, YCo_ordinate)


                        ' Footer lines come from the print setup entries FLine1 to FLine5; blank
                        ' entries are skipped and take no space.
                        prnObj.StartPrintFrom(LeftMarg, YCo_ordinate)
                        prnObj.NewLine(GapFooter)
                        YCo_ordinate = prnObj.CurLine

                        '-------------------------------------------------------------
                        If MyTempFont IsNot Nothing Then MyTempFont.Dispose()
                        MyTempFont = Nothing
                        MyTempFont = New Font(NormalFontFace, NormalFontSize + 2, FontStyle.Regular, GraphicsUnit.Pixel)

                        ' Each line is measured at the margin width, with height capped at 500, so
                        ' wrapped text advances the pen by its real height; the draw rectangle is
                        ' one unit taller than measured.
                        tmpStr = GetPrintSetupEnvironment("FLine1", Trim(strPrintSetupSource))
                        If Trim(tmpStr) <> "" Then
                            tmpStr = FindAndReplace(tmpStr)
                            actual = e.Graphics.MeasureString(tmpStr, MyTempFont, New SizeF(e.MarginBounds.Width, 500), LeftAline)
                            e.Graphics.DrawString(tmpStr, MyTempFont, System.Drawing.Brushes.Black, New RectangleF(LeftMarg, YCo_ordinate, e.MarginBounds.Width, actual.Height + 1), LeftAline)
                            YCo_ordinate = YCo_ordinate + actual.Height
                        End If

                        tmpStr = GetPrintSetupEnvironment("FLine2", Trim(strPrintSetupSource))
                        If Trim(tmpStr) <> "" Then
                            tmpStr = FindAndReplace(tmpStr)
                            actual = e.Graphics.MeasureString(tmpStr, MyTempFont, New SizeF(e.MarginBounds.Width, 500), LeftAline)
                            e.Graphics.DrawString(tmpStr, MyTempFont, System.Drawing.Brushes.Black, New RectangleF(LeftMarg, YCo_ordinate, e.MarginBounds.Width, actual.Height + 1), LeftAline)
                            YCo_ordinate = YCo_ordinate + actual.Height
                        End If

                        ' iSigGap separates the regular lines FLine1 and FLine2 from the bold
                        ' lines FLine3 to FLine5.
                        prnObj.StartPrintFrom(LeftMarg, YCo_ordinate)
                        prnObj.NewLine(iSigGap)
                        YCo_ordinate = prnObj.CurLine

                        '-------------------------------------------------------------
                        If MyTempFont IsNot Nothing Then MyTempFont.Dispose()
                        MyTempFont = Nothing
                        MyTempFont = New Font(NormalFontFace, NormalFontSize + 2, FontStyle.Bold, GraphicsUnit.Pixel)

                        tmpStr = GetPrintSetupEnvironment("FLine3", Trim(strPrintSetupSource))
                        If Trim(tmpStr) <> "" Then
                            tmpStr = FindAndReplace(tmpStr)
                            actual = e.Graphics.MeasureString(tmpStr, MyTempFont, New SizeF(e.MarginBounds.Width, 500), LeftAline)
                            e.Graphics.DrawString(tmpStr, MyTempFont, System.Drawing.Brushes.Black, New RectangleF(LeftMarg, YCo_ordinate, e.MarginBounds.Width, actual.Height + 1), LeftAline)
                            YCo_ordinate = YCo_ordinate + actual.Height
                        End If

                        tmpStr = GetPrintSetupEnvironment("FLine4", Trim(strPrintSetupSource))
                        If Trim(tmpStr) <> "" Then
                            tmpStr = FindAndReplace(tmpStr)
                            actual = e.Graphics.MeasureString(tmpStr, MyTempFont, New SizeF(e.MarginBounds.Width, 500), LeftAline)
                            e.Graphics.DrawString(tmpStr, MyTempFont, System.Drawing.Brushes.Black, New RectangleF(LeftMarg, YCo_ordinate, e.MarginBounds.Width, actual.Height + 1), LeftAline)
                            YCo_ordinate = YCo_ordinate + actual.Height
                        End If

                        tmpStr = GetPrintSetupEnvironment("FLine5", Trim(strPrintSetupSource))
                        If Trim(tmpStr) <> "" Then
                            tmpStr = FindAndReplace(tmpStr)
                            actual = e.Graphics.MeasureString(tmpStr, MyTempFont, New SizeF(e.MarginBounds.Width, 500), LeftAline)
                            e.Graphics.DrawString(tmpStr, MyTempFont, System.Drawing.Brushes.Black, New RectangleF(LeftMarg, YCo_ordinate, e.MarginBounds.Width, actual.Height + 1), LeftAline)
                            YCo_ordinate = YCo_ordinate + actual.Height
                        End If

                        ' SlipHeight runs from SlipTop to the end of the last footer line and
                        ' excludes iSlipGap; the fit test adds it to the position after that gap.
                        SlipHeight = YCo_ordinate - SlipTop
                        prnObj.StartPrintFrom(LeftMarg, YCo_ordinate)
                        prnObj.NewLine(iSlipGap)
                        YCo_ordinate = prnObj.CurLine

                        '-------------------------------------------------------------
                        YCo_ordinate = prnObj.CurLine

                        ' Fit is checked only after a whole slip is drawn, so a slip is never
                        ' split across pages. A following slip goes to a new page when a slip of
                        ' the same height no longer fits, and only if a ticked employee remains.
                        If YCo_ordinate + SlipHeight > e.MarginBounds.Bottom AndAlso Me.frmObjEmpList.HasTickedRowAfter(iRow) Then
                            IsPageHeader = True 'when we have to print header on next page

                            'we don not print footer becoz, we are hoping that we will print footer in the next page, when another footer will get print

                            e.HasMorePages = True
                            YCo_ordinate = e.MarginBounds.Top 'we are setting this, becoz, we are going to print header on the next page, so text should start from top
                            Page = Page + 1

                            ' iRow is advanced here because Exit Sub skips the increment at the
                            ' loop end; without it the next page would reprint this slip.
                            iRow = iRow + 1
                            Exit Sub 'becoz, there is no scope in current page
                        End If
                    End If
                    iRow = iRow + 1

                End While
                RepSection = 2
            End If
        End If

        ' Reached after the last slip or a permission refusal: the run flags return to their start
        ' values so a later print or preview begins at the report header. A page that requested
        ' more pages exits before this point, which is how iRow and the flags survive between
        ' pages.
        IsReportHeader = True
        IsPageHeader = True
        RepSection = 1
    End Sub
    ''' <summary>
    ''' Prepares a run but does not print: it sets the start flags and loads settings, and the
    ''' caller then opens the print or preview dialog that raises PD.PrintPage.
    ''' </summary>
    Private Sub PrintReport()

        If Perm.Print <> "Y" Then
            MsgBox("You are not authorised to print Pay Slip.", MsgBoxStyle.Information)
            Exit Sub
        End If

        IsReportHeader = True
        IsPageHeader = True
        IsReportFooter = False
        IsPageFooter = False
        RepSection = 1


        ' Settings come from print setup under strPrintSetupSource; a blank font face falls back
        ' to Verdana, and gap values pass through Val, so non-numeric text gives 0.
        PrnPixelRatioX = GetPrintSetupEnvironment("Width_Ratio_Col", strPrintSetupSource)
        NormalFontSize = GetPrintSetupEnvironment("Normal_Font_Size", strPrintSetupSource)
        NormalFontFace = GetPrintSetupEnvironment("Normal_Font_Face", strPrintSetupSource)
        If Trim(NormalFontFace) = "" Then
            NormalFontFace = "Verdana"
        End If
        GapHeader = Val(GetPrintSetupEnvironment("GapAftHeader", Trim(strPrintSetupSource)))
        GapFooter = Val(GetPrintSetupEnvironment("GapBefFooter", Trim(strPrintSetupSource)))
        iSigGap = Val(GetPrintSetupEnvironment("GapSign", Trim(strPrintSetupSource)))
        iSlipGap = Val(GetPrintSetupEnvironment("GapSlip", Trim(strPrintSetupSource)))

        ' The three StringFormat objects are shared by all DrawString and MeasureString calls in
        ' PD_PrintPage.
        LeftAline.Alignment = StringAlignment.Near
        CenterAline.Alignment = StringAlignment.Center
        RightAline.Alignment = StringAlignment.Far

    End Sub

    ''' <summary>
    ''' Edits the print setup entries stored under the same source key that PrintReport reads.
    ''' </summary>
    Private Sub cmdSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSetup.Click
        Dim FrmSetUp As New frmReportSetupDialog
        FrmSetUp.strSource = strPrintSetupSource
        FrmSetUp.ShowDialog()
        FrmSetUp = Nothing
    End Sub

    Private Sub cmdSelectEmp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSelectEmp.Click
        ' Shows the employee picker; the rows ticked in it choose which slips print.
        frmObjEmpList.ShowDialog()
    End Sub
    Private Sub RefreshEmpList()
        Dim str As String
        ' Selects employees with a pay bill detail row for the year and month in dtMonYear; both
        ' values are integers built into the SQL text.
        str = "Select Distinct EmpID From PS_PayBillEmpDetails Where  P_Year=" & Me.dtMonYear.Value.Year & " And P_Mon=" & Me.dtMonYear.Value.Month & " "
        frmObjEmpList.SqlStatement = str
        frmObjEmpList.RefreshData()
    End Sub

    ''' <summary>
    ''' Combines the month's NI_ and ND_ pay heads with one row per posted reference in the cash,
    ''' G.P.F., income tax, NPS and deduction tables. Every branch returns the same column order:
    ''' ID, title, sequence, print flag, type and marker.
    ''' </summary>
    Private Sub RefreshPHList()
        Dim str As String
        str = "Select Distinct B.PayHeadID,B.PH_Title,B.PH_SeqNo,B.IsPrintInPayBill,B.PHHeadType,B.Expression" & _
                " From PS_PayBillDetails A,PS_PayBillHeadDetails B" & _
                    " Where A.PayBillID=B.PayBillID And P_Year=" & Me.dtMonYear.Value.Year & " And P_Mon=" & Me.dtMonYear.Value.Month & _
                        " And PHHeadType In('NI_','ND_')"

        ' Posted rows get an ID made of a two-character prefix plus ReferenceID, which
        ' PD_PrintPage strips with Mid(..., 3), and a marker such as <Cash> that selects the
        ' lookup function. Cash is typed NI_ and lands on the earning side; the others are ND_ and
        ' land on the deduction side.
        str = str & " Union Select Distinct 'C_' + ReferenceID,ReferenceID + 'Income','101','Y','NI_','<Cash>'" & _
                        " From PS_CashPostedAmount Where P_Year=" & Me.dtMonYear.Value.Year & _
                            " And P_Mon=" & Me.dtMonYear.Value.Month & " "

        str = str & " Union Select Distinct 'G_' + ReferenceID,ReferenceID  + 'G.P.F.','102','Y','ND_','<G.P.F.>'" & _
                        " From PS_GPFPostedAmount Where P_Year=" & Me.dtMonYear.Value.Year & _
                            " And P_Mon=" & Me.dtMonYear.Value.Month & " "

        str = str & " Union Select Distinct 'T_' + ReferenceID,ReferenceID + 'Income Tax','103','Y','ND_','<Income Tax>'" & _
                        " From PS_IncomeTaxPostedAmt Where P_Year=" & Me.dtMonYear.Value.Year & _
                            " And P_Mon=" & Me.dtMonYear.Value.Month & " "

        str = str & " Union Select Distinct 'N_' + ReferenceID,ReferenceID + 'NPS','105','Y','ND_','<NPS>'" & _
                        " From PS_NPSPostedAmount Where P_Year=" & Me.dtMonYear.Value.Year & _
                            " And P_Mon=" & Me.dtMonYear.Value.Month & " "

        ' Deduction rows use HeadDesc~ReferenceID as the ID instead of a prefix, since
        ' GetDeductionPostedAmtToEmployee needs both parts.
        str = str & " Union Select Distinct rtrim(HeadDesc) +'~'+ ReferenceID,ReferenceID + HeadDesc ,'104','Y','ND_','<Deduction>'" & _
                        " From PS_DeductionPostedAmount Where P_Year=" & Me.dtMonYear.Value.Year & _
                            " And P_Mon=" & Me.dtMonYear.Value.Month & " "

        frmObjPHHeads.SqlStatement = str
        frmObjPHHeads.RefreshData()
    End Sub
    Private Sub cmdColumnSetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdColumnSetting.Click
        frmObjPHHeads.ShowDialog()
    End Sub

    ''' <summary>
    ''' Changing the month reloads both pickers with that month's heads and employees.
    ''' </summary>
    Private Sub dtMonYear_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtMonYear.LostFocus
        RefreshPHList()
        RefreshEmpList()
    End Sub

    Private Sub cmdPageSetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPageSetting.Click
        ' Page settings are applied to PD through the printing helper under the same source key.
        Dim objPrinterSetup As New IntactPrinting.PrinterSetup(strPrintSetupSource, PD)
        objPrinterSetup.ShowPageSetupDialog()
    End Sub

    Private Sub cmdPrintReport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintReport.Click
        ' SetGrid rebuilds the layout from the currently ticked heads on every print, so changes
        ' in the head picker take effect.
        SetGrid()
        ' Stops when SetGrid produced no data rows.
        If Me.Grid.Rows <= Me.Grid.FixedRows Then
            MsgBox("No any Employee is payed in the selected month.", MsgBoxStyle.Critical)
            Exit Sub
        End If
        ' Puts the Grid's current cell on the first data row.
        Me.Grid.Row = 6 : Me.Grid.Col = 5 : Me.Grid.Col = 6
        PrintReport()
        ' PrintReport only returns on a refusal, so the permission is tested again here before the
        ' dialog opens.
        If Perm.Print <> "Y" Then Exit Sub
        Dim objPrinterSetup As New IntactPrinting.PrinterSetup(strPrintSetupSource, PD)
        objPrinterSetup.ShowPrintDialog()
    End Sub

    ''' <summary>
    ''' Same steps as printing but ends in the preview dialog, which also runs PD_PrintPage for each
    ''' page.
    ''' </summary>
    Private Sub cmdPrintPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintPreview.Click
        SetGrid()
        If Me.Grid.Rows <= Me.Grid.FixedRows Then
            MsgBox("No any Employee is payed in the selected month.", MsgBoxStyle.Critical)
            Exit Sub
        End If
        Me.Grid.Row = 6 : Me.Grid.Col = 5 : Me.Grid.Col = 6
        PrintReport()
        If Perm.Print <> "Y" Then Exit Sub
        Dim objPrinterSetup As New IntactPrinting.PrinterSetup(strPrintSetupSource, PD)
        objPrinterSetup.ShowPrintPreviewDialog()
    End Sub

    Private Sub lnkExtSetting_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkExtSetting.LinkClicked
        Dim FrmSetUp As New frmGPFSlipSetup
        FrmSetUp.strSource = strPrintSetupSource
        ' This help text lists the tokens that FindAndReplace handles; a token added to one must
        ' be added to the other.
        FrmSetUp.strMsgSpecialWorlds = "#S2# -> Two Spaces" & vbCrLf & _
                                       "#S4# -> Four Spaces" & vbCrLf & _
                                       "#S8# -> Eight Spaces" & vbCrLf & _
                                       "#Date# -> Current Date" & vbCrLf & _
                                       "#MonthYear# -> Current Month & Year" & vbCrLf & _
                                       "#Month# -> Current Month " & vbCrLf & _
                                       "#FirmName# -> Name of Firm" & vbCrLf & _
                                       "#FirmAdrL1# -> Line 1 of Firm Address" & vbCrLf & _
                                       "#FirmAdrL2# -> Line 2 of Firm Address"
        FrmSetUp.ShowDialog()
        FrmSetUp = Nothing
    End Sub

    ''' <summary>
    ''' Trims the line first, so only spaces produced by #S2#, #S4# or #S8# survive at its edges.
    ''' Date tokens use G__CUR_DATE, not the month chosen in dtMonYear: #Date# gives dd-MMM-yyyy,
    ''' #MonthYear# gives MMM-yyyy and #Month# the full month name.
    ''' </summary>
    Private Function FindAndReplace(ByVal strLine As String) As String
        Dim tmpX As String
        tmpX = Trim(strLine)
        tmpX = tmpX.Replace("#S2#", "  ")
        tmpX = tmpX.Replace("#S4#", "    ")
        tmpX = tmpX.Replace("#S8#", "        ")
        tmpX = tmpX.Replace("#Date#", Format(G__CUR_DATE, "dd-MMM-yyyy"))
        tmpX = tmpX.Replace("#MonthYear#", Format(G__CUR_DATE, "MMM-yyyy"))
        tmpX = tmpX.Replace("#Month#", Format(G__CUR_DATE, "MMMM"))
        tmpX = tmpX.Replace("#FirmName#", Trim(G__COMPANYNAME))
        tmpX = tmpX.Replace("#FirmAdrL1#", Trim(G__COMPANYADDRESSLINE1))
        tmpX = tmpX.Replace("#FirmAdrL2#", Trim(G__COMPANYADDRESSLINE2))
        Return tmpX
    End Function

End Class
