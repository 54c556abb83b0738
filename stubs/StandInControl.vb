''' <summary>
''' Stand-in for the capture board SDK's ActiveX hosting (no SDK and no COM here): what the form
''' designer uses of each control. It is hidden at run time like the SDK's non-visual controls.
''' </summary>
Public MustInherit Class StandInControl
    Inherits Control
    Implements ComponentModel.ISupportInitialize

    Public Property OcxState As AxHost.State

    Protected Sub New()
        Visible = False
    End Sub

    Public Sub BeginInit() Implements ComponentModel.ISupportInitialize.BeginInit
    End Sub

    Public Sub EndInit() Implements ComponentModel.ISupportInitialize.EndInit
    End Sub
End Class
