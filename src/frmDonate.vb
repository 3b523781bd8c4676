''' <summary>
''' About/Donate dialog, filled by AboutDonate and shown by DisplayDonationScreen.
''' </summary>
Public Class frmDonate

    Private Sub frmDonate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The box starts from the stored flag, so closing without touching it keeps the flag.
            Dim PrefKeySetting As String = ""
            GetRegistryKeyValue(DonationKeyName, DonationKeyValue, PrefKeySetting, CStr(True), "")
            chkDoNotShow.Checked = Not IsTrue(PrefKeySetting)
            chkDoNotShow.Visible = DisplayDonationCheckBox
        Catch ex As Exception
            LogException(ex, True)
        End Try
    End Sub

    Private Sub frmDonate_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The saved flag is the inverse of the checkbox, so ticking it stores False.
        If DisplayDonationCheckBox Then SetRegistryKeyValue(DonationKeyName, DonationKeyValue, Not chkDoNotShow.Checked, "")
    End Sub

    Private Sub btnDonate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDonate.Click
        GoToDonationPage()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

End Class
