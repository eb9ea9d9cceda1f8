' Stand-in for the Visual Basic 6 compatibility library (Microsoft.VisualBasic.Compatibility.VB6),
' which Mono does not have: the DriveListBox and DirListBox controls of the restore form and the
' ShiftConstants of the key handlers, as small Windows Forms controls.
' DriveListBox lists the machine's drives (on Linux its mount points); Drive is the chosen one.
' DirListBox lists the sub-folders of Path; choosing one makes it Path (SelectedIndexChanged is
' raised), and a double click opens it. Its first entry, "..", goes up one folder.
Imports System.IO

Namespace Global.Microsoft.VisualBasic.Compatibility.VB6

    Public Enum ShiftConstants
        ShiftMask = 1
        CtrlMask = 2
        AltMask = 4
    End Enum

    Public Class DriveListBox
        Inherits ComboBox

        Public Sub New()
            DropDownStyle = ComboBoxStyle.DropDownList
            Items.AddRange(Directory.GetLogicalDrives())
            Dim current As String = Path.GetPathRoot(Directory.GetCurrentDirectory())
            SelectedIndex = Math.Max(0, Items.IndexOf(current))
        End Sub

        Public Property Drive As String
            Get
                Return CStr(SelectedItem)
            End Get
            Set(ByVal value As String)
                SelectedIndex = Items.IndexOf(value)
            End Set
        End Property
    End Class

    Public Class DirListBox
        Inherits ListBox

        Private mFolder As String

        Public Sub New()
            Path = Directory.GetCurrentDirectory()
        End Sub

        ' The folder the list shows, or the sub-folder chosen in it.
        Public Property Path As String
            Get
                If SelectedIndex > 0 Then Return System.IO.Path.Combine(mFolder, CStr(SelectedItem))
                If SelectedIndex = 0 Then Return If(Directory.GetParent(mFolder), New DirectoryInfo(mFolder)).FullName
                Return mFolder
            End Get
            Set(ByVal value As String)
                mFolder = System.IO.Path.GetFullPath(value)
                Items.Clear()
                Items.Add("..")
                For Each d As String In Directory.GetDirectories(mFolder).OrderBy(Function(x) x)
                    Items.Add(System.IO.Path.GetFileName(d))
                Next
            End Set
        End Property

        Protected Overrides Sub OnDoubleClick(ByVal e As EventArgs)
            If SelectedIndex >= 0 Then Path = Path
            MyBase.OnDoubleClick(e)
        End Sub
    End Class

End Namespace
