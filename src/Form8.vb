Imports System.IO

Public Class Form8

    ' True when the start asks for the stored password; False when the menu sets a new one.
    Public Abfrage As Boolean

    Private Sub MenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click

        Me.Close()

    End Sub

    Private Sub Form8_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Call initsprache()

    End Sub
    Sub initsprache()
        If cerun501.Sprache = 0 Then
        Else
            Me.Text = "Password"
            Label1.Text = "Password (empty: no protection):"
            MenuItem1.Text = "Cancel"
        End If

    End Sub

    Private Sub MenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem2.Click

        Dim datei As String = cerun501.Pfad & "password.ini"
        If Abfrage Then
            ' Only the right password answers OK; anything else closes with Cancel.
            If TextBox1.Text = File.ReadAllLines(datei)(0) Then Me.DialogResult = DialogResult.OK
        ElseIf TextBox1.Text = "" Then
            File.Delete(datei)
        Else
            Dim myFile As StreamWriter = File.CreateText(datei)
            myFile.WriteLine(TextBox1.Text)
            myFile.Close()
        End If
        Me.Close()

    End Sub

End Class
