' Holds the designer-side half of a bonus bill form: the control fields, the disposal routine and
' the private state it shares with the form's other partial code. The constructor runs
' InitializeComponent, which must happen before any handler touches the controls declared here.
' Fields in the variables region start at their defaults (False, zero, Nothing) or at the New
' instances they declare, so any other value must be assigned before it is read.
Imports System.Data.OleDb

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmBonusBil
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent creates and places the WithEvents controls, and because they are
    ''' WithEvents, assigning them there attaches any Handles-clause event handlers.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Components are released only on an explicit Dispose (disposing True) and only if a
        ' container exists. During finalization other managed objects may already be gone, so they
        ' are left alone.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs in every case, so the form's own window handle and resources are
        ' released even when there is no component container.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    ''' <summary>
    ''' An ActiveX flex grid hosted through its interop wrapper rather than a native Windows Forms
    ''' grid.
    ''' </summary>
    Friend WithEvents Grid As AxMSFlexGridLib.AxMSFlexGrid
    Friend WithEvents TxtTemp As System.Windows.Forms.TextBox
    Friend WithEvents grpOparation As System.Windows.Forms.GroupBox
    Friend WithEvents txtOperation As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbExit As System.Windows.Forms.Button
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents txtFootNote As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents PD As System.Drawing.Printing.PrintDocument
    Friend WithEvents cmdSetup As System.Windows.Forms.Button
    Friend WithEvents cmbReferenceID As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rbOldBill As System.Windows.Forms.RadioButton
    Friend WithEvents rbNewBill As System.Windows.Forms.RadioButton
    Friend WithEvents grpBillInformation As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdShowBill As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmbBonusFormatID As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtBillTitle As System.Windows.Forms.TextBox
    Friend WithEvents txtPostingComments As System.Windows.Forms.TextBox
    Friend WithEvents lblPostingComments As System.Windows.Forms.Label
    Friend WithEvents lblPostOn As System.Windows.Forms.Label
    Friend WithEvents dtPostOn As System.Windows.Forms.DateTimePicker
    Friend WithEvents cmdSelectEmp As System.Windows.Forms.Button
    Friend WithEvents cmbCategory As System.Windows.Forms.ComboBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdPrintPreview As System.Windows.Forms.Button
    Friend WithEvents cmdPageSetting As System.Windows.Forms.Button
    Friend WithEvents cmdPrintReport As System.Windows.Forms.Button
    Friend WithEvents dtBonusMonthYear As System.Windows.Forms.DateTimePicker
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents rdbNetAmtPer As System.Windows.Forms.RadioButton
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents cmdGPFCalc As System.Windows.Forms.Button
    Friend WithEvents rdbNetAmtRs As System.Windows.Forms.RadioButton
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtNetAmtPer As System.Windows.Forms.TextBox
    Friend WithEvents txtNetAmtRs As System.Windows.Forms.TextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cmbDistField As System.Windows.Forms.ComboBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtSrTo As System.Windows.Forms.TextBox
    Friend WithEvents txtSrFrom As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents eduCessPan As System.Windows.Forms.Panel
    Friend WithEvents chkRemDecVal As System.Windows.Forms.CheckBox
    Friend WithEvents txtEduCess As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents chkRoundTen As System.Windows.Forms.CheckBox
    Friend WithEvents chkRestAmtToGPF As CheckBox

#Region "Varibles And Objects"

    Public byteOperation As Byte
    ''' <summary>
    ''' Created when the form instance is constructed, with the number passed unchanged to the
    ''' constructor.
    ''' </summary>
    Dim Perm As New DatabaseLibrary.PermissionOnCCC(950)
    Private WantChange As Boolean
    Private IsFormLoded As Boolean
    Private IsAttSheetRequiredRefress As Boolean
    Private NewBillID As String
    Private prnObj As New CommonLibrary.PrintReport
    Private Page As Long
    ''' <summary>
    ''' Both names share the Font type, but neither gets an instance here, so each is Nothing until
    ''' assigned.
    ''' </summary>
    Private MyFont, MyTempFont As Font
    Private IsReportHeader, IsPageHeader, IsReportFooter, IsPageFooter As Boolean
    ''' <summary>
    ''' All five are Single and start at zero.
    ''' </summary>
    Private LinePerPage, YCo_ordinate, LeftMarg, RightMarg, HeightOfNextLine As Single
    ''' <summary>
    ''' With As New on a list, VB creates a separate StringFormat for each of the three names, so
    ''' changing one alignment does not affect the others.
    ''' </summary>
    Private LeftAline, CenterAline, RightAline As New StringFormat
    Private RepSection As Byte
    ''' <summary>
    ''' Without an As clause this field is typed Object while holding an OleDbConnection, so member
    ''' calls on it are late-bound and resolved at run time.
    ''' </summary>
    Private MyConnG = New OleDbConnection
    Private strCond As String
    Private strFixCond As String
    Private AligmentPara As Byte
    Private VLine_Y1, VLine_Y2, VLine_X, VLine_XL As Single
    ''' <summary>
    ''' An upper bound of 5 gives six Double slots, indexed 0 to 5.
    ''' </summary>
    Private PGTot(5) As Double
    Private strPrintSetupSource As String
    Private PrnPixelRatioX As Byte
    Private NormalFontSize As Integer
    Private NormalFontFace As String
    Private iRR, iCC As Integer
    Private strTemp As String
    Private intTemp As Integer
    ''' <summary>
    ''' Every name in this list is a String and starts as Nothing.
    ''' </summary>
    Private strNetAmtHeadID, strGPFHeadID, strCashHeadID, strIncomeTaxHeadID, strEduCessID, strTotTaxID, strEPFID, strNPSID As String
    ''' <summary>
    ''' Every name in this list is an Integer and starts at zero until assigned.
    ''' </summary>
    Private iColGPF, iColTax, iColCash, iColNetAmt, iColEduCess, iColTotTax, iColEPF, iColNPS As Integer
    Private dblAmt As Double
    Private frmObjEmpList As frmEmployeeList
#End Region
End Class
