Imports System.IO

Public Class Form6

    ''' <summary>
    ''' Cancel closes without writing color.ini, so the colors in use stay as they were.
    ''' </summary>
    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click

        Me.Close()

    End Sub

    Private Sub Form6_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Call initsprache()
        ' NumericUpDown throws when Value falls outside its Minimum to Maximum range, so the
        ' stored colors must lie within the ranges set on these controls.
        NumericUpDown1.Value = cerun501.BackRed
        NumericUpDown2.Value = cerun501.BackGreen
        NumericUpDown3.Value = cerun501.BackBlue
        NumericUpDown4.Value = cerun501.ForeRed
        NumericUpDown5.Value = cerun501.ForeGreen
        NumericUpDown6.Value = cerun501.ForeBlue
        CheckBox1.Checked = cerun501.ColorsInHtml

    End Sub
    Sub initsprache()
        ' Sprache 0 keeps the texts set in the designer; any other value swaps in English ones.
        If cerun501.Sprache = 0 Then
        Else
            Me.Text = "Colors"
            Label1.Text = "Background (red, green, blue):"
            Label2.Text = "Text (red, green, blue):"
            CheckBox1.Text = "Colors in the HTML export"
            MenuItem1.Text = "Cancel"
        End If

    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click

        ' color.ini in the order that lesencolor reads: back R, G, B, fore R, G, B, ColorsInHtml.
        Dim myFile As StreamWriter = File.CreateText(cerun501.Pfad & "color.ini")
        myFile.WriteLine(NumericUpDown1.Value)
        myFile.WriteLine(NumericUpDown2.Value)
        myFile.WriteLine(NumericUpDown3.Value)
        myFile.WriteLine(NumericUpDown4.Value)
        myFile.WriteLine(NumericUpDown5.Value)
        myFile.WriteLine(NumericUpDown6.Value)
        myFile.WriteLine(CheckBox1.Checked)
        myFile.Close()
        ' The file is closed before lesencolor reads it back, so the new colors take effect at
        ' once and not only at the next start.
        Call cerun501.lesencolor()
        Me.Close()

    End Sub

End Class
