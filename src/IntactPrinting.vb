' Keeps the print settings for one Windows Forms PrintDocument in a database table, keyed by a
' trimmed setup name, and connects that document to page-setup, preview and print dialogs. The
' constructor fills the fields with defaults, lets a stored row override them, applies them to the
' document's default page settings, and then builds three dialogs that all share the document.
' Accepting the page-setup dialog copies its choices back into the fields and saves them as an
' insert or an update. Preview and print each reset the document's print controller before
' showing.
Imports System.Data.OleDb
Module IntactPrinting
    Public Class PrinterSetup
        Public SetupFor As String
        Private PageWidth As Integer
        Private PageHeight As Integer
        Private PaperKind As Integer
        Private Landscape As Boolean
        Private MarginLeft As Double
        Private MarginRight As Double
        Private MarginTop As Double
        Private MarginButtom As Double

        Private PGSetupDialog As PageSetupDialog
        Private PrnPreviewDialog As PrintPreviewDialog
        Private PrnDialog As PrintDialog
        ''' <summary>
        ''' Values are in hundredths of an inch. The default 850 by 1100 is 8.5 by 11 inches, paper
        ''' kind 1 is Letter, the side margins are half an inch and the top and bottom margins are
        ''' one inch.
        ''' </summary>
        Public Sub New(ByVal DocumentName As String, ByRef PrnDocument As Printing.PrintDocument)
            SetupFor = DocumentName
            PageWidth = 850
            PageHeight = 1100
            PaperKind = 1
            Landscape = False
            MarginLeft = 50
            MarginRight = 50
            MarginTop = 100
            MarginButtom = 100
            ' This runs after the defaults are set and before they reach the document. A stored
            ' row therefore overrides the defaults, and the document gets the stored values. When
            ' no row exists, the defaults are used.
            RestoreEnvironment(SetupFor)
            ' A fresh PaperSize carries the kind together with the width and height, so a custom
            ' size saved from the dialog is restored with its dimensions.
            Dim TempPaperSize As New Printing.PaperSize
            TempPaperSize.RawKind = PaperKind
            TempPaperSize.Width = PageWidth
            TempPaperSize.Height = PageHeight
            PrnDocument.DefaultPageSettings.PaperSize = TempPaperSize
            PrnDocument.DefaultPageSettings.Landscape = Landscape
            ' CInt rounds halves to even, so a stored margin of 50.5 becomes 50 and 51.5 becomes
            ' 52.
            PrnDocument.DefaultPageSettings.Margins.Left = CInt(MarginLeft)
            PrnDocument.DefaultPageSettings.Margins.Top = CInt(MarginTop)
            PrnDocument.DefaultPageSettings.Margins.Right = CInt(MarginRight)
            PrnDocument.DefaultPageSettings.Margins.Bottom = CInt(MarginButtom)
            ' All three dialogs hold the same document, so a page setup accepted here is what the
            ' later preview and print use.
            PGSetupDialog = New PageSetupDialog
            PGSetupDialog.Document = PrnDocument
            PGSetupDialog.AllowMargins = True
            PGSetupDialog.AllowOrientation = True
            PGSetupDialog.AllowPaper = True
            PGSetupDialog.AllowPrinter = True
            PrnPreviewDialog = New PrintPreviewDialog
            PrnPreviewDialog.Document = PrnDocument
            PrnDialog = New PrintDialog
            PrnDialog.Document = PrnDocument
            PrnDialog.AllowCurrentPage = True
            PrnDialog.AllowPrintToFile = True
            PrnDialog.AllowSelection = True
            PrnDialog.AllowSomePages = True
        End Sub
        Private Sub RestoreEnvironment(ByVal strSetupFor As String)
            ' The connection is held as Object, so Open, Close and BeginTransaction are called
            ' late-bound.
            Dim ConEnvironment As Object = New OleDbConnection
            ConEnvironment.ConnectionString = ConString
            ConEnvironment.Open()
            Dim SelEnvironmentCmd As New OleDbCommand _
                ("Select PaperWidth,PaperHeight,PaperKind,Landscape,MargineLeft,MargineRight,MargineTop,MargineButtom From IntactPageSetupEnvironment Where SetupFor=?", ConEnvironment)
            ' The key is trimmed here and in SaveEnvironment, so "Invoice " and "Invoice" read and
            ' write the same row. OLE DB binds each ? by position, not by parameter name.
            SelEnvironmentCmd.Parameters.Add(New OleDbParameter("@SetupFor", Trim(SetupFor)))
            Dim Data As OleDbDataReader
            Data = SelEnvironmentCmd.ExecuteReader
            ' When no row matches, the fields keep the values they already have.
            If Data.Read Then
                SetupFor = strSetupFor
                ' GetInt16 and GetByte need columns of exactly those types, and each read converts
                ' its value into the wider field type.
                PageWidth = Data.GetInt16(0)
                PageHeight = Data.GetInt16(1)
                PaperKind = Data.GetInt16(2)
                ' Only a stored byte of 1 means landscape. A 0 or any other value gives portrait.
                Landscape = IIf(Data.GetByte(3) = 1, True, False)
                MarginLeft = Data.GetDouble(4)
                MarginRight = Data.GetDouble(5)
                MarginTop = Data.GetDouble(6)
                MarginButtom = Data.GetDouble(7)
            End If
            ConEnvironment.Close()
        End Sub
        Private Sub SaveEnvironment()
            Dim ConEnvironment As Object = New OleDbConnection
            ConEnvironment.ConnectionString = ConString
            ConEnvironment.open()
            Dim RecExist As Boolean
            ' This lookup decides between the insert and the update, and it runs before the
            ' transaction begins.
            If IsExistStrValue("IntactPageSetupEnvironment", "SetupFor", Trim(SetupFor)) Then
                RecExist = True
            Else
                RecExist = False
            End If
            Dim SavePageSettings As OleDbTransaction
            SavePageSettings = ConEnvironment.BeginTransaction
            Try
                Dim EnvironmentCmd As OleDbCommand
                If Not RecExist Then
                    EnvironmentCmd = New OleDbCommand _
                        ("Insert Into IntactPageSetupEnvironment(SetupFor,PaperWidth,PaperHeight,PaperKind,Landscape,MargineLeft,MargineRight,MargineTop,MargineButtom) Values(?,?,?,?,?,?,?,?,?)", ConEnvironment)
                    EnvironmentCmd.Parameters.Add(New OleDbParameter("@SetupFor", Trim(SetupFor)))
                    EnvironmentCmd.Parameters.Add(New OleDbParameter("@PaperWidth", PageWidth))
                    EnvironmentCmd.Parameters.Add(New OleDbParameter("@PaperHeight", PageHeight))
                    EnvironmentCmd.Parameters.Add(New OleDbParameter("@PaperKind", PaperKind))
                    ' Landscape is stored as 1 or 0, matching the read in RestoreEnvironment.
                    EnvironmentCmd.Parameters.Add(New OleDbParameter("@Landscape", IIf(Landscape, 1, 0)))
                    EnvironmentCmd.Parameters.Add(New OleDbParameter("@MargineLeft", MarginLeft))
                    EnvironmentCmd.Parameters.Add(New OleDbParameter("@MargineRight", MarginRight))
                    EnvironmentCmd.Parameters.Add(New OleDbParameter("@MargineTop", MarginTop))
                    EnvironmentCmd.Parameters.Add(New OleDbParameter("@MargineButtom", MarginButtom))
                Else
                    EnvironmentCmd = New OleDbCommand _
                        ("Update IntactPageSetupEnvironment Set PaperWidth=?, PaperHeight=?, PaperKind=?, Landscape=?, MargineLeft=?, MargineRight=?, MargineTop=?, MargineButtom=?  Where SetupFor=?", ConEnvironment)
                    EnvironmentCmd.Parameters.Add(New OleDbParameter("@PaperWidth", PageWidth))
                    EnvironmentCmd.Parameters.Add(New OleDbParameter("@PaperHeight", PageHeight))
                    EnvironmentCmd.Parameters.Add(New OleDbParameter("@PaperKind", PaperKind))
                    EnvironmentCmd.Parameters.Add(New OleDbParameter("@Landscape", IIf(Landscape, 1, 0)))
                    EnvironmentCmd.Parameters.Add(New OleDbParameter("@MargineLeft", MarginLeft))
                    EnvironmentCmd.Parameters.Add(New OleDbParameter("@MargineRight", MarginRight))
                    EnvironmentCmd.Parameters.Add(New OleDbParameter("@MargineTop", MarginTop))
                    EnvironmentCmd.Parameters.Add(New OleDbParameter("@MargineButtom", MarginButtom))
                    EnvironmentCmd.Parameters.Add(New OleDbParameter("@SetupFor", Trim(SetupFor)))
                End If
                ' The command has to be enlisted in the open transaction before it executes on
                ' this connection.
                EnvironmentCmd.Transaction = SavePageSettings
                EnvironmentCmd.ExecuteNonQuery()
                SavePageSettings.Commit()
            Catch Ex As Exception
                ' On failure the provider's message is shown first, then a critical notice, and
                ' the row is rolled back. The connection is closed after either path.
                MsgBox(Ex.Message)
                MsgBox("Database Updation Error. Transaction Not Saved.", MsgBoxStyle.Critical)
                SavePageSettings.Rollback()
            End Try
            ConEnvironment.close()
        End Sub
        Public Sub ShowPageSetupDialog()
            If PGSetupDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' The dialog's PageSettings reflect the document's defaults, read in hundredths of
                ' an inch. A user-defined size reports kind 0, which is Custom.
                PageWidth = PGSetupDialog.PageSettings.PaperSize.Width
                PageHeight = PGSetupDialog.PageSettings.PaperSize.Height
                PaperKind = CInt(PGSetupDialog.PageSettings.PaperSize.Kind)
                Landscape = PGSetupDialog.PageSettings.Landscape
                ' The margins come back as integers and are widened to Double for storage.
                MarginLeft = PGSetupDialog.PageSettings.Margins.Left
                MarginRight = PGSetupDialog.PageSettings.Margins.Right
                MarginTop = PGSetupDialog.PageSettings.Margins.Top
                MarginButtom = PGSetupDialog.PageSettings.Margins.Bottom
                ' Settings are saved only when the user clicks OK. Cancel leaves both the fields
                ' and the table as they were.
                SaveEnvironment()
            End If
        End Sub
        Public Sub ShowPrintPreviewDialog()
            ' Mono's preview keeps a status-dialog controller it finds on the document (a print's),
            ' and its print dialog wraps the one it finds (a preview's): each starts from the standard.
            PrnPreviewDialog.Document.PrintController = New Printing.StandardPrintController
            PrnPreviewDialog.ShowDialog()
        End Sub
        Public Sub ShowPrintDialog()
            ' This is the same reset as in the preview, so printing after a preview starts from
            ' the standard controller.
            PrnDialog.Document.PrintController = New Printing.StandardPrintController
            If PrnDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' The document prints only when the dialog is confirmed. The page range and
                ' printer chosen in the dialog apply through the shared document.
                PrnDialog.Document.Print()
            End If
        End Sub
    End Class
End Module
