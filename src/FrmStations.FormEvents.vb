' Sets up the station form when it loads and guards its close. Load raises the BolUpdating flag,
' initialises controls and places the form. It then attaches shared handlers, so the combo boxes,
' toolbar sorts, logo picker, numeric fields and text boxes all send their changes into a few
' common methods. The flag is cleared last. Closing asks before discarding unsaved changes and
' stores the form location only when the close goes ahead.
Imports System.ComponentModel
Imports Nevron.UI.WinForm.Controls

Partial Public Class FrmStations
    Inherits Nevron.UI.WinForm.Controls.NForm

    '==========================================================
    '   Form Open / Close
    '==========================================================

    Private Sub FrmStations_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' BolUpdating stays True through control setup and handler wiring and is cleared only at
        ' the end, so anything reading it during load sees the form as mid-update.
        Me.BolUpdating = True
        Call Me.InitControls(True)

        '   Set Form Location
        Call SetFormLoc(Me)

        '   Black Box Sort
        AddHandler CboAffilate.LostFocus, AddressOf ComboBox_SelectedValueChanged
        ' Each lookup combo sends both LostFocus and SelectedValueChanged to one handler, so a
        ' single edit can reach it twice: on selection and again when focus leaves.
        AddHandler CboAffilate.SelectedValueChanged, AddressOf ComboBox_SelectedValueChanged
        AddHandler CboAffilate.KeyDown, AddressOf ComboBox_KeyDown

        AddHandler CboBuyer.LostFocus, AddressOf ComboBox_SelectedValueChanged
        AddHandler CboBuyer.SelectedValueChanged, AddressOf ComboBox_SelectedValueChanged
        AddHandler CboBuyer.KeyDown, AddressOf ComboBox_KeyDown

        AddHandler CboDMA.LostFocus, AddressOf ComboBox_SelectedValueChanged
        AddHandler CboDMA.SelectedValueChanged, AddressOf ComboBox_SelectedValueChanged
        AddHandler CboDMA.KeyDown, AddressOf ComboBox_KeyDown

        AddHandler CboLanguage.LostFocus, AddressOf ComboBox_SelectedValueChanged
        AddHandler CboLanguage.SelectedValueChanged, AddressOf ComboBox_SelectedValueChanged
        AddHandler CboLanguage.KeyDown, AddressOf ComboBox_KeyDown

        AddHandler CboBuyer.LostFocus, AddressOf ComboBox_SelectedValueChanged
        AddHandler CboBuyer.SelectedValueChanged, AddressOf ComboBox_SelectedValueChanged
        AddHandler CboBuyer.KeyDown, AddressOf ComboBox_KeyDown

        ' Markets and stations feed SetControlValues rather than the shared combo handler, and
        ' they get no KeyDown handler.
        AddHandler CboMarkets.LostFocus, AddressOf SetControlValues
        AddHandler CboMarkets.SelectedValueChanged, AddressOf SetControlValues

        AddHandler CboRep.LostFocus, AddressOf ComboBox_SelectedValueChanged
        AddHandler CboRep.SelectedValueChanged, AddressOf ComboBox_SelectedValueChanged
        AddHandler CboRep.KeyDown, AddressOf ComboBox_KeyDown

        AddHandler CboStations.LostFocus, AddressOf SetControlValues
        AddHandler CboStations.SelectedValueChanged, AddressOf SetControlValues


        AddHandler CboState.LostFocus, AddressOf ComboBox_SelectedValueChanged
        AddHandler CboState.SelectedValueChanged, AddressOf ComboBox_SelectedValueChanged
        AddHandler CboState.KeyDown, AddressOf ComboBox_KeyDown

        AddHandler CboStnNetdesc.LostFocus, AddressOf ComboBox_SelectedValueChanged
        AddHandler CboStnNetdesc.SelectedValueChanged, AddressOf ComboBox_SelectedValueChanged
        AddHandler CboStnNetdesc.KeyDown, AddressOf ComboBox_KeyDown

        '   Sorts
        AddHandler TsCboParameters.LostFocus, AddressOf TsCboParameters_ValueChanged
        ' The toolbar sort and filter combos react to SelectedIndexChanged, plus LostFocus.
        AddHandler TsCboParameters.SelectedIndexChanged, AddressOf TsCboParameters_ValueChanged

        AddHandler TsCboFilter.LostFocus, AddressOf TsCboFilter_ValueChanged
        AddHandler TsCboFilter.SelectedIndexChanged, AddressOf TsCboFilter_ValueChanged

        AddHandler TslSaveDir.Click, AddressOf TslDir_Click

        '   Station Logo
        AddHandler CboStnLogo.LostFocus, AddressOf CboStnLogo_ValueChanged
        AddHandler CboStnLogo.SelectedIndexChanged, AddressOf CboStnLogo_ValueChanged

        ' Numeric fields and text boxes are hooked only to LostFocus, so a typed value is handled
        ' when focus leaves the control, not on each keystroke. TxtLength uses the numeric
        ' handler, while the other text boxes use TextBox_ValueChanges.
        AddHandler NudDirIO.LostFocus, AddressOf Control_ValueChanges
        AddHandler NudDMARank.LostFocus, AddressOf Control_ValueChanges
        AddHandler NudMinSpend.LostFocus, AddressOf Control_ValueChanges
        AddHandler NudPG.LostFocus, AddressOf Control_ValueChanges
        AddHandler NudPGF.LostFocus, AddressOf Control_ValueChanges
        AddHandler NudPMP.LostFocus, AddressOf Control_ValueChanges
        AddHandler NudReach.LostFocus, AddressOf Control_ValueChanges
        AddHandler TxtLength.LostFocus, AddressOf Control_ValueChanges
        AddHandler TxtAge.LostFocus, AddressOf TextBox_ValueChanges
        AddHandler TxtMale.LostFocus, AddressOf TextBox_ValueChanges
        AddHandler TxtIncome.LostFocus, AddressOf TextBox_ValueChanges
        AddHandler TxtSubscribers.LostFocus, AddressOf TextBox_ValueChanges
        AddHandler Txtfemale.LostFocus, AddressOf TextBox_ValueChanges
        ' Leaves no station row selected when the form first shows.
        DgvStations.ClearSelection()

        Me.BolUpdating = False

    End Sub

    Private Sub FrmStations_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing

        ' If CheckRecentModified reports changes and the user answers No, the close is cancelled
        ' and the method exits before SaveFormLoc, so the location is saved only when the form
        ' really closes.
        If CheckRecentModified() = True Then
            If MsgBox("Changes have been made and will be lost. Continue with out saving?", MsgBoxStyle.YesNo,
             "GARDEZO Information Message") = MsgBoxResult.No Then
                e.Cancel = True
                Exit Sub
            End If
        End If

        '   Save Form Location
        Call SaveFormLoc(Me)

    End Sub

End Class
