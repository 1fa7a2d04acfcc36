' Stand-in for Nevron's NCalculator: a pocket calculator (digits, + - * /, =, C) on a WinForms panel.
Imports System.ComponentModel

Namespace Nevron.UI.WinForm.Controls
    Public Class NCalculator
        Inherits UserControl
        Implements ISupportInitialize
        Public ReadOnly Property Palette As New NPalette
        Public ReadOnly Display As New TextBox With {.ReadOnly = True, .TextAlign = HorizontalAlignment.Right, .Dock = DockStyle.Top, .Text = "0"}
        Private Acc As Double
        Private Op As String = ""
        Private Fresh As Boolean = True

        Public Sub New()
            Dim Grid As New TableLayoutPanel With {.Dock = DockStyle.Fill, .ColumnCount = 4, .RowCount = 5}
            ' Even shares of the control, so that every key lies inside it.
            For I = 1 To 4 : Grid.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 25)) : Next
            For I = 1 To 5 : Grid.RowStyles.Add(New RowStyle(SizeType.Percent, 20)) : Next
            For Each Key In "C,/,*,-,7,8,9,+,4,5,6,.,1,2,3,=,0".Split(","c)
                Dim B As New Button With {.Text = Key, .Dock = DockStyle.Fill, .Name = "Key" & Key}
                AddHandler B.Click, Sub(s, e) Press(CType(s, Button).Text)
                Grid.Controls.Add(B)
            Next
            Controls.Add(Grid)
            Controls.Add(Display)
        End Sub

        ''' <summary>Presses one key: a digit, ".", an operator, "=" or "C".</summary>
        Public Sub Press(key As String)
            Select Case key
                Case "C"
                    Acc = 0 : Op = "" : Display.Text = "0" : Fresh = True
                Case "+", "-", "*", "/", "="
                    Dim Cur = Double.Parse(Display.Text, Globalization.CultureInfo.InvariantCulture)
                    Select Case Op
                        Case "+" : Acc += Cur
                        Case "-" : Acc -= Cur
                        Case "*" : Acc *= Cur
                        Case "/" : Acc /= Cur
                        Case Else : Acc = Cur
                    End Select
                    Display.Text = Acc.ToString(Globalization.CultureInfo.InvariantCulture)
                    Op = If(key = "=", "", key)
                    Fresh = True
                Case Else
                    If Fresh Then Display.Text = If(key = ".", "0", "") : Fresh = False
                    If key <> "." OrElse Not Display.Text.Contains(".") Then Display.Text &= key
            End Select
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace
