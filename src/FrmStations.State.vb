Partial Class FrmStations
    Inherits Nevron.UI.WinForm.Controls.NForm

    Private StrfltrList As String = ""
    Private StrLastValue As String = ""
    Private StrLastStation As String = ""
    ''' <summary>
    ''' Upper bound 0 gives a one-element array, so it starts non-Nothing.
    ''' </summary>
    Private AStrFilters(0) As String
    Private BolUpdating As Boolean = False
    ''' <summary>
    ''' Holds the time the form instance was created.
    ''' </summary>
    Private DLastUpdate As Object = Now
    Private StrDefLogoFile As Object = "\\fileserver.example\stnlogo\blank.png"
    Private StrLogoDir As Object = "\\fileserver.example\stnlogo\"

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on explicit disposal; a False flag leaves managed
            ' objects untouched.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Placed in Finally so the base form still disposes even if releasing components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

End Class
