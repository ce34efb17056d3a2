' Stand-in for AxWMPLib, the Windows Media Player ActiveX control: there is no COM here. It holds
' what Form1 sets on it and plays nothing.
Namespace Global.AxWMPLib

    Public Class AxWindowsMediaPlayer
        Inherits Control
        Implements System.ComponentModel.ISupportInitialize
        Public Property OcxState As AxHost.State
        Public Property URL As String
        Public ReadOnly Property settings As New PlayerSettings

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class PlayerSettings
        Public Property autoStart As Boolean = True
    End Class

End Namespace
