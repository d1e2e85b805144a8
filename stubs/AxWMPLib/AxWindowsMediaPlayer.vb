' Stand-in for AxWMPLib, the Windows Media Player ActiveX control, which needs COM and Windows.
' It plays nothing: it shows the name of the file it was given and raises DoubleClickEvent on a
' double-click, with the members that WorkForm and its designer use.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace AxWMPLib

    Public Class _WMPOCXEvents_DoubleClickEvent
    End Class

    Public Class PlayerControls
        ' Nothing plays in this stand-in, so there is nothing to stop.
        Public Sub [stop]()
        End Sub
    End Class

    Public Class AxWindowsMediaPlayer
        Inherits Control
        Implements ISupportInitialize

        Private TheURL As String = ""

        Public Event DoubleClickEvent(ByVal sender As Object, ByVal e As _WMPOCXEvents_DoubleClickEvent)

        Public ReadOnly Property Ctlcontrols As New PlayerControls

        Public Property OcxState As AxHost.State

        Public Property URL As String
            Get
                Return TheURL
            End Get
            Set(ByVal value As String)
                TheURL = value
                Text = IO.Path.GetFileName(value)
                Invalidate()
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Protected Overrides Sub OnDoubleClick(ByVal e As EventArgs)
            MyBase.OnDoubleClick(e)
            RaiseEvent DoubleClickEvent(Me, New _WMPOCXEvents_DoubleClickEvent)
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            e.Graphics.Clear(Color.Black)
            TextRenderer.DrawText(e.Graphics, Text, Font, ClientRectangle, Color.White)
        End Sub
    End Class
End Namespace
