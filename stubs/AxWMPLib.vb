' A stand-in for AxWMPLib.AxWindowsMediaPlayer, the Windows Media Player ActiveX control, which
' needs Windows and COM. It lays out as a blank control and keeps the URL and the autoStart
' setting it is handed; it plays nothing.
Namespace AxWMPLib

    Public Class AxWindowsMediaPlayer
        Inherits System.Windows.Forms.Control
        Implements System.ComponentModel.ISupportInitialize

        Public Property OcxState As System.Windows.Forms.AxHost.State
        Public Property URL As String = ""
        Public ReadOnly Property settings As New WMPSettings

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class WMPSettings
        Public Property autoStart As Boolean = True
    End Class

End Namespace
