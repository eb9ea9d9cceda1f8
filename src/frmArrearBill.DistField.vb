' Shows exactly one of eduCessPan or chkRestAmtToGPF, depending on the current cmbDistField text.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports system.data
Imports Excel = Microsoft.Office.Interop.Excel
Partial Public Class frmArrearBill
    Inherits System.Windows.Forms.Form

	Private Sub cmbDistField_SelectedValueChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmbDistField.SelectedValueChanged
		
		' Only trimmed text equal to "Income Tax", case included, shows eduCessPan; any other
		' value, blank too, shows chkRestAmtToGPF instead.
		If Trim(cmbDistField.Text) = "Income Tax" Then
            eduCessPan.Visible = True
            chkRestAmtToGPF.Visible = False
        Else
            eduCessPan.Visible = False
            chkRestAmtToGPF.Visible = True
        End If
		
	End Sub
	
End Class
