Imports System.IO

Public Class Form7

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click

        Me.Close()

    End Sub

    Private Sub Form7_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Call initsprache()
        ' Every installed family is listed before the combo's text is set from the note box.
        For Each ff As FontFamily In FontFamily.Families
            ComboBox1.Items.Add(ff.Name)
        Next
        ' The dialog starts from the note box's font.
        ComboBox1.Text = cerun501.NoteBox.Font.Name
        ' CInt rounds the size to a whole number, halves to even, so a size of 8.5 opens as 8 and
        ' is saved as 8 if left unchanged.
        NumericUpDown1.Value = CInt(cerun501.NoteBox.Font.Size)
        CheckBox1.Checked = cerun501.NoteBox.Font.Bold
        CheckBox2.Checked = cerun501.NoteBox.Font.Italic

    End Sub
    Sub initsprache()
        If cerun501.Sprache = 0 Then
        Else
            Me.Text = "Fonts"
            Label1.Text = "Font:"
            Label2.Text = "Size:"
            CheckBox1.Text = "Bold"
            CheckBox2.Text = "Italic"
            MenuItem1.Text = "Cancel"
        End If

    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click

        ' fonts.ini in the order that lesenfonts reads: name, size, bold, italic, HTML format.
        Dim myFile As StreamWriter = File.CreateText(cerun501.Pfad & "fonts.ini")
        myFile.WriteLine(ComboBox1.Text)
        myFile.WriteLine(NumericUpDown1.Value)
        myFile.WriteLine(CheckBox1.Checked)
        myFile.WriteLine(CheckBox2.Checked)
        ' FileHtmlFormat is not edited here; it is written back unchanged so the fifth line keeps
        ' its value.
        myFile.WriteLine(cerun501.FileHtmlFormat)
        myFile.Close()
        ' lesenfonts rereads the file just closed, so the font applies at once.
        Call cerun501.MainForm.lesenfonts()
        Me.Close()

    End Sub

End Class
