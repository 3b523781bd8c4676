''' <summary>
''' Startup notice form: Load fills the label with instructions about preparing .wav files, and
''' Close stores the inverse of the do-not-show box through SetRegistryKeyValue, so True means keep
''' showing.
''' </summary>
Public Class frmStartupMessage

    Private Sub frmStartupMessage_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        lblText.Text = "If you use PowerSDR to create your .wav files, you must edit the files" & _
                       " before you can use them with VoiceKeyer." & vbCrLf & vbCrLf & _
                       "See the User Manual for further information."
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        SetRegistryKeyValue(StartupMessageKeyName, StartupMessageKeyValue, Not chkDoNotShow.Checked, "")
        Me.Close()
    End Sub

End Class
