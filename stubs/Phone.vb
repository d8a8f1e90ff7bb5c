' Stand-in for Windows Mobile's telephony (Microsoft.WindowsMobile.Telephony.Phone). There is no
' phone here: Talk writes the number that it would dial to standard output.
Namespace Microsoft.WindowsMobile.Telephony

    Public Class Phone
        Public Sub Talk(ByVal dialString As String, ByVal showPrompt As Boolean)
            Console.WriteLine("Phone.Talk " & dialString)
        End Sub
    End Class

End Namespace
