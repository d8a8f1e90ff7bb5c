' Stand-in for Windows Mobile's soft keyboard (Microsoft.WindowsCE.Forms.InputPanel). There is no
' soft keyboard here. On the device the window in front fills the screen, so the visible desktop is
' the client area of the window in front, the last one in Application.OpenForms.
Imports System.Drawing
Imports System.Windows.Forms

Namespace Microsoft.WindowsCE.Forms

    Public Class InputPanel
        Private offen As Boolean

        Public Event EnabledChanged As EventHandler

        Public Property Enabled As Boolean
            Get
                Return offen
            End Get
            Set(ByVal value As Boolean)
                If value = offen Then Exit Property
                offen = value
                RaiseEvent EnabledChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Public ReadOnly Property VisibleDesktop As Rectangle
            Get
                Return Application.OpenForms(Application.OpenForms.Count - 1).ClientRectangle
            End Get
        End Property
    End Class

End Namespace
