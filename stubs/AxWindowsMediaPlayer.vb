' Stand-in for the Windows Media Player ActiveX control (AxWMPLib), which needs COM and Windows
' and is not to be had here. It plays nothing: it shows the URL it was last handed as its text.
Namespace AxWMPLib
    Public Class AxWindowsMediaPlayer
        Inherits System.Windows.Forms.Label
        Implements System.ComponentModel.ISupportInitialize

        Public Property OcxState As System.Windows.Forms.AxHost.State

        Public Property URL As String
            Get
                Return Text
            End Get
            Set(ByVal value As String)
                Text = value
            End Set
        End Property

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace
