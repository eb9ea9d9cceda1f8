' Fills the bonus bill form's three drop-downs when it loads, using one OleDb connection that is
' opened first and closed in the Finally block. Bonus formats, bill IDs and employee categories
' are read in turn. The WantChange and IsFormLoded flags stay False while the lists are filled,
' then an employee list form is created and RefreshEmpList is called.
Option Strict Off
Option Explicit On
Imports system.data.OleDb

Partial Public Class frmBonusBil
    Inherits System.Windows.Forms.Form

    Private Sub frmBonusBill_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Dim mcomand As OleDb.OleDbCommand
        Dim mReder As OleDb.OleDbDataReader = Nothing
        ' Declared as Object, so its members are late-bound, which Option Strict Off allows.
        Dim ObjCOnnection As Object = New OLEDBConnection

        ObjCOnnection.ConnectionString = DatabaseLibrary.ConString
        ObjCOnnection.Open()
        Try
        IsFormLoded = False
        IsAttSheetRequiredRefress = True
        MdiParent = My.Forms.MDIParent1
        WantChange = False

        'Load all bonus formats
        mcomand = New OleDb.OleDbCommand("Select Distinct BonusFormatID From PS_BonusSettingHead", ObjCOnnection)
        mReder = mcomand.ExecuteReader
        Do While mReder.Read()
            cmbBonusFormatID.Items.Add(Trim(mReder.GetString(0)))
            ' Text is reset on each row, so the last row read stays selected.
            cmbBonusFormatID.Text = Trim(mReder.GetString(0))
        Loop
        ' Each reader is closed before the next command runs on the same connection.
        mReder.Close()

        'All bill numbers are loded
        mcomand = Nothing
        mcomand = New OleDb.OleDbCommand("Select Distinct BonusBillID From PS_BonusBillHead Order By BonusBillID Desc", ObjCOnnection)
        mReder = mcomand.ExecuteReader
        Do While mReder.Read()
            cmbReferenceID.Items.Add(Trim(mReder.GetString(0)))
            ' With the descending order, the last row read is the lowest bill ID, and that ID
            ' stays selected.
            cmbReferenceID.Text = Trim(mReder.GetString(0))
        Loop
        mReder.Close()

        'Loading all categories
        mcomand = Nothing
        ' "All" goes in first as index 0 and becomes the default at the end.
        cmbCategory.Items.Add("All")
        mcomand = New OleDb.OleDbCommand("Select Distinct Category From PS_Employee", ObjCOnnection)
        mReder = mcomand.ExecuteReader
        ' A NULL category would make GetString throw.
        Do While mReder.Read()
            cmbCategory.Items.Add(Trim(mReder.GetString(0)))
        Loop
        mReder.Close()
        mcomand = Nothing
        cmbCategory.Text = "All"

        WantChange = True

        byteOperation = 1

        frmObjEmpList = New frmEmployeeList
        Call RefreshEmpList()

        IsFormLoded = True

        Finally
            ' Closes a reader left open by an exception partway through.
            If mReder IsNot Nothing AndAlso Not mReder.IsClosed Then mReder.Close()
            ObjCOnnection.Close()
        End Try

    End Sub

End Class
