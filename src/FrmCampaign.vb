' Declares the FrmCampaign class with an empty body, importing Nevron WinForm control types.
Imports Nevron.UI.WinForm.Controls

Public Class FrmCampaign

End Class
