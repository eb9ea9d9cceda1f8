' A Windows Forms window whose designer-generated part declares its checkboxes, text boxes, a
' panel and labels. Alongside them sit private fields for print-layout state, head IDs, matching
' column indexes and a late-bound database connection. The constructor builds the controls through
' InitializeComponent, and Dispose releases the component container before the base form's own
' cleanup.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmArrearBill
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets handlers attach to these controls through Handles clauses, and each one
    ''' stays Nothing until InitializeComponent assigns it.
    ''' </summary>
    Friend WithEvents txtSrTo As System.Windows.Forms.TextBox
    Friend WithEvents txtSrFrom As System.Windows.Forms.TextBox
    Friend WithEvents chkRoundTen As System.Windows.Forms.CheckBox
    Friend WithEvents eduCessPan As System.Windows.Forms.Panel
    Friend WithEvents txtEduCess As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents chkRemDecVal As System.Windows.Forms.CheckBox
    Friend WithEvents chkRestAmtToGPF As System.Windows.Forms.CheckBox

    Public byteOperation As Byte

    Private Perm As New DatabaseLibrary.PermissionOnCCC(940)
    Private mn As Byte, yr As Integer
    Private WantChange As Boolean
    Private IsFormLoded As Boolean
    Private IsAttSheetRequiredRefress As Boolean

    Private NewBillID As String
    'Page Setup Settings
    Private prnObj As New CommonLibrary.PrintReport

    'Print Work
    Private Page As Long
    ''' <summary>
    ''' In VB.NET a shared As clause gives both names its type, so MyTempFont is also a Font. The
    ''' grouped Integer and String declarations below work the same way.
    ''' </summary>
    Private MyFont, MyTempFont As Font

    Private IsReportHeader As Boolean
    Private IsPageHeader As Boolean
    Private IsReportFooter As Boolean
    Private IsPageFooter As Boolean

    Private LinePerPage As Single
    Private YCo_ordinate As Single
    Private LeftMarg As Single
    Private RightMarg As Single
    Private HeightOfNextLine As Single
    Private LeftAline As New StringFormat
    Private CenterAline As New StringFormat
    Private RightAline As New StringFormat

    Private RepSection As Byte
    ''' <summary>
    ''' Because this is typed as Object, member calls on the connection bind late at run time and
    ''' are not checked at compile time.
    ''' </summary>
    Private MyConnG As Object = New System.Data.OleDb.OleDbConnection
    Private strCond As String
    Private strFixCond As String
    Private AligmentPara As Byte
    Private VLine_Y1 As Single
    Private VLine_Y2 As Single
    Private VLine_X As Single
    Private VLine_XL As Single
    ''' <summary>
    ''' An upper bound of 5 gives six slots, at indexes 0 through 5.
    ''' </summary>
    Private PGTot(5) As Double
    Private strPrintSetupSource As String
    Private PrnPixelRatioX As Byte

    Private NormalFontSize As Integer
    Private NormalFontFace As String

    Private iRR, iCC As Integer
    Private strTemp As String
    Private intTemp As Integer
    Private strNetAmtHeadID, strIncomeTaxHeadID, strGPFHeadID, strCashHeadID As String
    Private strEduCessID, strTotTaxID As String
    Private strEPFID, strNPSID As String

    Private iColGPF, iColTax, iColCash, iColNetAmt As Integer
    Private iColEduCess, iColTotTax As Integer
    Private iColEPF, iColNPS As Integer

    Private dblAmt As Double
    Private mCol As Integer
    Private flgMonthBrk As Boolean

    'monthwise data
    Private frmObjEmpList As frmEmployeeList

    Private chkTotAmt As Double

    ''' <summary>
    ''' InitializeComponent must run first so the control fields exist before any other code touches
    ''' them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container is disposed only when disposing is True. When it is False, cleanup still
        ' reaches the base call.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
