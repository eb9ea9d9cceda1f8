' Manages two kinds of stored images through an OLE DB database: employee photographs in
' P_Photograph, keyed by Emp_ID and held in a passport-size or a stamp-size column, and general
' pictures in P_UsedPicture, keyed by PictureID. The two tabs follow the same path. Entering an ID
' looks it up, sets the operation box to NEW or MODIFY and shows any stored image. Picking a file
' sets the picture box's ImageLocation. Saving then reads that file's bytes and inserts or updates
' the row inside a transaction, after checking the Perm flags. Each handler opens and closes its
' own connection from ConString.
Imports System.Data.OleDb
Public Class frmImageManagement
    ''' <summary>
    ''' cmbSave_Click and cmdSaveImg_Click compare this object's AddNew and Modify values with "Y"
    ''' before any database write.
    ''' </summary>
    Dim Perm As New PermissionOnCCC(130)

    ''' <summary>
    ''' Fills the txtImageID drop-down with every PictureID already in P_UsedPicture, so existing
    ''' pictures can be picked; cmdSaveImg_Click adds each ID it inserts later.
    ''' </summary>
    Private Sub frmImageManagement_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim ImageIDCon As Object = New OleDbConnection
        ImageIDCon.ConnectionString = ConString
        ImageIDCon.Open()
        MdiParent = MDIParent1

        'Code for Getting the Image used in The jpackage.
        Dim DBCom As New OleDbCommand("Select PictureID From P_UsedPicture", ImageIDCon)
        Dim DBReader As OleDbDataReader = DBCom.ExecuteReader
        While (DBReader.Read)
            ' GetString(0) needs PictureID to come back as text, since the value is read as a
            ' string.
            txtImageID.Items.Add(DBReader.GetString(0))
        End While
        DBCom = Nothing : DBReader = Nothing
        ImageIDCon.Close()
    End Sub

    ''' <summary>
    ''' Escape (27) closes the form and Enter (13) is turned into a Tab, so Enter moves to the next
    ''' control. Keys typed in child controls reach this handler only when the form's KeyPreview is
    ''' True.
    ''' </summary>
    Private Sub frmImageManagement_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        ' The jump skips the Enter check, so the form closes without a Tab also being sent.
        If KeyAscii = 27 Then Call ExitPoint() : GoTo EventExitSub
        If KeyAscii = 13 Then SendKeys.Send("{TAB}")
EventExitSub:           'Event Exit Point
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then e.Handled = True
    End Sub

    Private Sub ExitPoint()
        Me.Close()
    End Sub

    Private Sub txtEmpID_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtEmpID.KeyPress
        Dim KeyAscii As Short = CShort(Asc(e.KeyChar))
        ' The ID box is filtered as an unsigned integer; if GetDigit leaves KeyAscii at 0, the
        ' next lines mark the key handled and it is not typed.
        GetDigit(txtEmpID.Text, KeyAscii, Mode.Unsignedint)
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then e.Handled = True
    End Sub

    ''' <summary>
    ''' Runs when focus leaves the employee ID box. An empty box leaves everything as it was.
    ''' Otherwise, whether a P_Photograph row exists decides NEW or MODIFY, and name and designation
    ''' come from PS_Employee. Long.Parse turns "00042" into 42 but throws on non-numeric or
    ''' too-large text; Finally still closes the connection, but the exception goes on to the
    ''' caller.
    ''' </summary>
    Private Sub txtEmpID_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEmpID.LostFocus
        Dim PhotoCon As Object = New OleDbConnection
        PhotoCon.ConnectionString = ConString
        PhotoCon.Open()
        Try
        If Trim(txtEmpID.Text) <> "" Then
            ' A file picked for the employee before is not saved for this one.
            picPhotograph.ImageLocation = vbNullString
            Dim DBCom As New OleDbCommand("Select Emp_ID From P_Photograph Where Emp_ID=? ", PhotoCon)
            DBCom.Parameters.Add(New OleDbParameter("@Emp_ID", Long.Parse(txtEmpID.Text)))
            Dim DBReader As OleDbDataReader = DBCom.ExecuteReader
            If DBReader.Read = True Then
                ' MODIFY makes cmbSave_Click issue an UPDATE instead of an INSERT.
                txtOperation.Text = "MODIFY"
                Call setPhotoInPictureBox(CLng(txtEmpID.Text))
            Else
                txtOperation.Text = "NEW"
                ' With no row yet, ErrorImage stands in as the placeholder picture.
                Me.picPhotograph.Image = Me.picPhotograph.ErrorImage
            End If
            DBCom = Nothing
            DBCom = New OleDbCommand("Select Emp_Name,Designation From PS_Employee Where Emp_ID=? ", PhotoCon)
            DBCom.Parameters.Add(New OleDbParameter("@Emp_ID", Long.Parse(txtEmpID.Text)))
            DBReader = DBCom.ExecuteReader
            If DBReader.Read = True Then
                txtEmpName.Text = Trim(DBReader.GetString(0))
                txtDesignation.Text = Trim(DBReader.GetString(1))
            Else
                ' A blank name is what makes cmbSave_Click reject an unknown employee with "Wrong
                ' Employee ID...".
                txtEmpName.Text = ""
                txtDesignation.Text = ""
            End If
        End If
        Finally
            PhotoCon.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Switching size reloads the current employee's photo from the other column. With no ID it
    ''' shows the placeholder; CLng throws if the text is not numeric.
    ''' </summary>
    Private Sub rdbPassportSize_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdbPassportSize.CheckedChanged
        If Trim(txtEmpID.Text) = "" Then
            picPhotograph.Image = Me.picPhotograph.ErrorImage
            Exit Sub
        End If
        Call setPhotoInPictureBox(CLng(txtEmpID.Text))
    End Sub

    Private Sub rdbStampSize_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdbStampSize.CheckedChanged
        If Trim(txtEmpID.Text) = "" Then
            picPhotograph.Image = Me.picPhotograph.ErrorImage
            Exit Sub
        End If
        Call setPhotoInPictureBox(CLng(txtEmpID.Text))
    End Sub

    ''' <summary>
    ''' Reads both photo columns for RegNo and shows the one chosen by rdbPassportSize. A missing
    ''' row, or any exception while building the image from the stored bytes, leaves ErrorImage in
    ''' the box.
    ''' </summary>
    Private Sub setPhotoInPictureBox(ByVal RegNo As Long)
        Dim PhotoCon As Object = New OleDbConnection
        PhotoCon.ConnectionString = ConString
        PhotoCon.Open()
        Dim DBCom As New OleDbCommand("Select PassportPhoto,StampPhoto From P_Photograph Where Emp_ID=? ", PhotoCon)
        DBCom.Parameters.Add(New OleDbParameter("@Emp_ID", RegNo))
        Dim DBReader As OleDbDataReader = DBCom.ExecuteReader
        If DBReader.Read = True Then
            Try
                If Me.rdbPassportSize.Checked = True Then
                    'Code for displaying image in pictureBox of PassportSize From Sql Sever Table.
                    Me.picPhotograph.Image = GetImageFromRawdata(DBReader("PassportPhoto"))
                Else
                    'Code for displaying image in pictureBox of StampSize From Sql Sever Table.
                    Me.picPhotograph.Image = GetImageFromRawdata(DBReader("StampPhoto"))
                End If
            Catch ex As Exception
                Me.picPhotograph.Image = Me.picPhotograph.ErrorImage
            End Try
        Else
            Me.picPhotograph.Image = Me.picPhotograph.ErrorImage
        End If
        DBCom = Nothing
        PhotoCon.Close()
    End Sub

    Private Sub cmbSetPhotograph_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSetPhotograph.Click
        ' On cancel the photo is left as it is. FileName keeps its last value, which is
        ' "OpenFileDialog1" until a file is picked.
        If StudentPhotoDia.ShowDialog() <> DialogResult.OK Then Exit Sub
        Try
            ' ImageLocation is the marker cmbSave_Click tests. Only a picked file is saved, and
            ' its bytes are read again from this path at save time.
            picPhotograph.ImageLocation = StudentPhotoDia.FileName
        Catch ex As Exception
            MsgBox("Wrong Image File...", MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub cmbExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbExit.Click
        Call ExitPoint()
    End Sub

    ''' <summary>
    ''' Order of checks: permission for the current operation, then a known employee (name filled),
    ''' then a picked file; only then is a transaction begun. Example: NEW with Stamp selected
    ''' inserts Emp_ID and StampPhoto only, leaving PassportPhoto unset in the new row.
    ''' </summary>
    Private Sub cmbSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbSave.Click

        ' Only the exact text "NEW" needs AddNew; any other text, including an empty box before
        ' any lookup, counts as a change and needs Modify.
        If Perm.AddNew <> "Y" And Trim(txtOperation.Text) = "NEW" Then
            MsgBox("You are not authorised to add new photograph.", MsgBoxStyle.Information)
            Exit Sub
        End If

        If Perm.Modify <> "Y" And Trim(txtOperation.Text) <> "NEW" Then
            MsgBox("You are not authorised to change photograph.", MsgBoxStyle.Information)
            Exit Sub
        End If

        'this code saves the file into the database
        Dim SQLCon As Object = New OleDbConnection
        SQLCon.ConnectionString = ConString
        SQLCon.Open()
        Dim DBTran As OleDbTransaction
        ' The name is filled only when txtEmpID_LostFocus found the employee in PS_Employee.
        If Trim(txtEmpName.Text) = "" Then
            MsgBox("Wrong Employee ID...", MsgBoxStyle.Critical)
            SQLCon.Close()
            Exit Sub
        End If
        ' With no file picked since the last lookup, the save ends silently, with no message.
        If picPhotograph.ImageLocation = vbNullString Then
            SQLCon.Close()
            Exit Sub
        Else
            DBTran = SQLCon.BeginTransaction
        End If

        Try
            Dim TranCommand As OleDbCommand
            Dim ImageRawData() As Byte = Nothing
            ' The file is read again here; if it was moved or deleted after being picked, the
            ' exception reaches the Catch and the transaction is rolled back.
            ImageRawData = GetRawdataOfImage(picPhotograph.ImageLocation)
            ' OleDb matches parameters by position, not name, so the order of Add calls must
            ' follow the order of the ? marks. That is why the updates add the photo before
            ' Emp_ID.
            If Trim(txtOperation.Text) = "NEW" Then
                If rdbPassportSize.Checked = True Then
                    TranCommand = New OleDbCommand("Insert Into P_Photograph (Emp_ID,PassportPhoto) Values(?,?)", SQLCon)
                    TranCommand.Parameters.Add(New OleDbParameter("@Emp_ID", Long.Parse(txtEmpID.Text)))
                    TranCommand.Parameters.Add(New OleDbParameter("@PassportPhoto", ImageRawData))
                    TranCommand.Transaction = DBTran
                    TranCommand.ExecuteNonQuery()
                Else
                    TranCommand = New OleDbCommand("Insert Into P_Photograph (Emp_ID,StampPhoto) Values(?,?)", SQLCon)
                    TranCommand.Parameters.Add(New OleDbParameter("@Emp_ID", Long.Parse(txtEmpID.Text)))
                    TranCommand.Parameters.Add(New OleDbParameter("@StampPhoto", ImageRawData))
                    TranCommand.Transaction = DBTran
                    TranCommand.ExecuteNonQuery()
                End If

            Else
                If rdbPassportSize.Checked = True Then
                    ' Only the selected size column is updated, and the other size keeps its
                    ' stored image. After a first size is inserted, a later save of the other size
                    ' goes through this UPDATE.
                    TranCommand = New OleDbCommand("Update P_Photograph Set PassportPhoto=? Where Emp_ID=? ", SQLCon)
                    TranCommand.Parameters.Add(New OleDbParameter("@PassportPhoto", ImageRawData))
                    TranCommand.Parameters.Add(New OleDbParameter("@Emp_ID", Long.Parse(txtEmpID.Text)))
                    TranCommand.Transaction = DBTran
                    TranCommand.ExecuteNonQuery()
                Else
                    TranCommand = New OleDbCommand("Update P_Photograph Set StampPhoto=? Where Emp_ID=? ", SQLCon)
                    TranCommand.Parameters.Add(New OleDbParameter("@StampPhoto", ImageRawData))
                    TranCommand.Parameters.Add(New OleDbParameter("@Emp_ID", Long.Parse(txtEmpID.Text)))
                    TranCommand.Transaction = DBTran
                    TranCommand.ExecuteNonQuery()
                End If
            End If
            DBTran.Commit()
            SQLCon.Close()
            ' Setting MODIFY after commit makes a second save for the same employee update the row
            ' just inserted rather than insert it again.
            txtOperation.Text = "MODIFY"
        Catch ex As Exception
            ' On any failure the error text is shown, the work is rolled back and the operation
            ' box keeps its old value.
            MsgBox(ex.Message)
            MsgBox("Database Updation Error. Transaction Not Saved.", MsgBoxStyle.Critical)
            DBTran.Rollback()
            SQLCon.Close()
            GoTo Event_Exit
        End Try

Event_Exit:
    End Sub

    ''' <summary>
    ''' Runs on every text change, including each typed character, so P_UsedPicture is queried once
    ''' per keystroke. It sets txtOperation1 to NEW or MODIFY and shows the stored picture; empty
    ''' text changes nothing. The placeholder comes from picPhotograph's ErrorImage.
    ''' </summary>
    Private Sub txtImageID_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtImageID.TextChanged
        Dim PhotoCon As Object = New OleDbConnection
        PhotoCon.ConnectionString = ConString
        PhotoCon.Open()
        If Trim(txtImageID.Text) <> "" Then
            ' As for an employee's photograph, a file picked before is not saved under this ID.
            picImage.ImageLocation = vbNullString
            Dim DBCom As New OleDbCommand("Select PictureID,Picture From P_UsedPicture Where PictureID=? ", PhotoCon)
            ' The lookup uses the trimmed text, the same form cmdSaveImg_Click stores and matches.
            DBCom.Parameters.Add(New OleDbParameter("@PictureID", Trim(txtImageID.Text)))
            Dim DBReader As OleDbDataReader = DBCom.ExecuteReader
            If DBReader.Read = True Then
                txtOperation1.Text = "MODIFY"
                Try
                    picImage.Image = GetImageFromRawdata(DBReader("Picture"))
                Catch ex As Exception
                    picImage.Image = picPhotograph.ErrorImage
                End Try
            Else
                txtOperation1.Text = "NEW"
                picImage.Image = picPhotograph.ErrorImage
            End If
            DBCom = Nothing
        End If
        PhotoCon.Close()
    End Sub

    Private Sub SetImage_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SetImage.Click
        If StudentPhotoDia.ShowDialog() <> DialogResult.OK Then Exit Sub
        Try
            ' cmdSaveImg_Click reads picImage.ImageLocation to find the file to store.
            picImage.ImageLocation = StudentPhotoDia.FileName
        Catch ex As Exception
            MsgBox("Wrong Image File...", MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Follows cmbSave_Click, but for P_UsedPicture under txtOperation1. Any non-empty ID is
    ''' accepted, with no check against another table.
    ''' </summary>
    Private Sub cmdSaveImg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveImg.Click

        If Perm.AddNew <> "Y" And Trim(txtOperation1.Text) = "NEW" Then
            MsgBox("You are not authorised to add new photograph.", MsgBoxStyle.Information)
            Exit Sub
        End If

        If Perm.Modify <> "Y" And Trim(txtOperation1.Text) <> "NEW" Then
            MsgBox("You are not authorised to change photograph.", MsgBoxStyle.Information)
            Exit Sub
        End If

        'this code saves the file into the database
        Dim SQLCon As Object = New OleDbConnection
        SQLCon.ConnectionString = ConString
        SQLCon.Open()
        Dim DBTran As OleDbTransaction
        If Trim(txtImageID.Text) = "" Then
            MsgBox("Wrong Image ID...", MsgBoxStyle.Critical)
            SQLCon.Close()
            Exit Sub
        End If
        If picImage.ImageLocation = vbNullString Then
            SQLCon.Close()
            Exit Sub
        Else
            DBTran = SQLCon.BeginTransaction
        End If

        Try
            Dim TranCommand As OleDbCommand
            Dim ImageRawData() As Byte = Nothing
            ImageRawData = GetRawdataOfImage(picImage.ImageLocation)
            If Trim(txtOperation1.Text) = "NEW" Then
                TranCommand = New OleDbCommand("Insert Into P_UsedPicture (PictureID,Picture) Values(?,?)", SQLCon)
                TranCommand.Parameters.Add(New OleDbParameter("@PictureID", Trim(txtImageID.Text)))
                TranCommand.Parameters.Add(New OleDbParameter("@Picture", ImageRawData))
                TranCommand.Transaction = DBTran
                TranCommand.ExecuteNonQuery()
                ' The new ID goes into the drop-down list so it can be chosen again without
                ' retyping.
                txtImageID.Items.Add(Trim(txtImageID.Text))
            Else
                ' The row is matched by the trimmed ID, and PictureID is rewritten with the same
                ' trimmed ID.
                TranCommand = New OleDbCommand("Update P_UsedPicture Set PictureID=? ,Picture=? Where PictureID=? ", SQLCon)
                TranCommand.Parameters.Add(New OleDbParameter("@PictureID", Trim(txtImageID.Text)))
                TranCommand.Parameters.Add(New OleDbParameter("@Picture", ImageRawData))
                ' OleDb ignores the parameter names; this third value fills the WHERE clause's ?
                ' only by its position.
                TranCommand.Parameters.Add(New OleDbParameter("@OldPictureID", Trim(txtImageID.Text)))
                TranCommand.Transaction = DBTran
                TranCommand.ExecuteNonQuery()
            End If
            DBTran.Commit()
            SQLCon.Close()
            txtOperation1.Text = "MODIFY"
        Catch ex As Exception
            MsgBox(ex.Message)
            MsgBox("Database Updation Error. Transaction Not Saved.", MsgBoxStyle.Critical)
            DBTran.Rollback()
            SQLCon.Close()
            GoTo Event_Exit
        End Try

Event_Exit:
    End Sub

    Private Sub cmdExitImg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExitImg.Click
        ExitPoint()
    End Sub

    ''' <summary>
    ''' Saves the image shown on the active tab as a PNG: TabPage1 gives the employee photo and
    ''' TabPage3 the picture, and any other tab writes nothing. Result 1 equals DialogResult.OK.
    ''' When the box holds no image, the exception is caught and its message is shown.
    ''' </summary>
    Private Sub cmdPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrint.Click
        Dim Result As Byte
        Result = Me.SaveFileDialog1.ShowDialog
        If Result = 1 Then
            Try
                If Trim(Me.TabControl1.SelectedTab.Name) = "TabPage1" Then
                    Dim bmp As New Bitmap(Me.picPhotograph.Image.Width, Me.picPhotograph.Image.Height)
                    Dim gr As Graphics = System.Drawing.Graphics.FromImage(bmp)
                    ' Drawing onto a white-cleared bitmap of the same size turns transparent areas
                    ' white in the saved file.
                    gr.Clear(Color.White)
                    gr.DrawImage(Me.picPhotograph.Image, 0, 0)
                    ' ".png" is appended unless the chosen name already ends with it.
                    bmp.Save(PngFileName(Me.SaveFileDialog1.FileName))
                    gr.Dispose()
                    bmp.Dispose()
                ElseIf Trim(Me.TabControl1.SelectedTab.Name) = "TabPage3" Then
                    Dim bmp As New Bitmap(Me.picImage.Image.Width, Me.picImage.Image.Height)
                    Dim gr As Graphics = System.Drawing.Graphics.FromImage(bmp)
                    gr.Clear(Color.White)
                    gr.DrawImage(Me.picImage.Image, 0, 0)
                    bmp.Save(PngFileName(Me.SaveFileDialog1.FileName))
                    gr.Dispose()
                    bmp.Dispose()
                End If
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Trims the name, then adds ".png" unless it already ends with it, ignoring case. Examples:
    ''' "scan.PNG" stays as it is, "scan.jpg" becomes "scan.jpg.png" and " photo " becomes
    ''' "photo.png".
    ''' </summary>
    Private Function PngFileName(ByVal FileName As String) As String
        FileName = Trim(FileName)
        If FileName.EndsWith(".png", StringComparison.OrdinalIgnoreCase) Then Return FileName
        Return FileName & ".png"
    End Function
End Class
