' Stand-in for the file, folder and drive list boxes of the VB6 compatibility library
' (Microsoft.VisualBasic.Compatibility.VB6), which is not to be had here. Only the members that the
' program's designers set are held: Pattern on the file list; the rest is a plain ListBox or ComboBox.
Imports System.Windows.Forms

Namespace VB6

    Public Class FileListBox
        Inherits ListBox

        'the file pattern, such as "*.wav;*.mp3"
        Public Property Pattern() As String = "*.*"
    End Class

    Public Class DirListBox
        Inherits ListBox
    End Class

    Public Class DriveListBox
        Inherits ComboBox
    End Class

End Namespace
