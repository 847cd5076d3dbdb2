' Stand-in for the DriveListBox of the VB6 compatibility library, which can't be had here.
' A drop-down list of this machine's drives in lower case ("c:\"). A Unix root is listed as "/.",
' since the settings window takes an item's first two characters as the drive and joins folders to
' it with "\", as with "c:"; "/" and "\" together would make a network path. The other mount points
' lie under the root and are not listed.
Namespace Microsoft.VisualBasic.Compatibility.VB6
    Public Class DriveListBox
        Inherits System.Windows.Forms.ComboBox

        Public Sub New()
            For Each sDrive As String In Environment.GetLogicalDrives()
                If Path.GetPathRoot(sDrive) = sDrive Then Items.Add(If(sDrive = "/", "/.", sDrive.ToLower()))
            Next
        End Sub
    End Class
End Namespace
