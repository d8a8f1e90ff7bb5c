' Stand-in for Windows Mobile's picture chooser (Microsoft.WindowsMobile.Forms.SelectPictureDialog),
' over Windows Forms' OpenFileDialog.
Imports System.Windows.Forms

Namespace Microsoft.WindowsMobile.Forms

    ''' <summary>
    ''' Shows an OpenFileDialog, and FileName takes the chosen path only on OK.
    ''' </summary>
    Public Class SelectPictureDialog
        Public Title As String
        Public Filter As String = "Pictures|*.bmp;*.jpg;*.jpeg;*.gif;*.png"
        Public InitialDirectory As String
        Public FileName As String = ""

        Public Function ShowDialog() As DialogResult
            Using dialog As New OpenFileDialog
                dialog.Title = Title
                dialog.Filter = Filter
                dialog.InitialDirectory = InitialDirectory
                ShowDialog = dialog.ShowDialog()
                If ShowDialog = DialogResult.OK Then FileName = dialog.FileName
            End Using
        End Function
    End Class

End Namespace
