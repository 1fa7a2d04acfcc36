''' <summary>
''' Class whose constructor does nothing beyond calling InitializeComponent.
''' </summary>
Public Class FrmBuyline
    Public Sub New()

        InitializeComponent()

    End Sub
End Class
