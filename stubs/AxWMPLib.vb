' Stand-in for the Windows Media Player ActiveX control (AxWMPLib), a device and renderer that is
' not rebuilt here: it shows an empty area and keeps the URL it is given, and plays nothing.
Namespace Global.AxWMPLib

    Public Class AxWindowsMediaPlayer
        Inherits System.Windows.Forms.Control
        Implements System.ComponentModel.ISupportInitialize

        Public Property URL As String

        Public Property OcxState As System.Windows.Forms.AxHost.State

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
