Option Explicit On
Option Strict On

''' <summary>
''' The About/Donate dialog. The program information and logo go onto frmDonate, which
''' DisplayDonationScreen then shows: with CheckRegistry True only while the registry flag allows it,
''' and with the "do not show again" box as DisplayCheckBox says.
''' </summary>
Friend Class AboutDonate

	Friend Sub New(Name As String, Trademark As String, Logo As Image, Version As String, ReleaseDate As String, Copyright As String, Company As String, Author As String, Website As String, CheckRegistry As Boolean, DisplayCheckBox As Boolean)

		Try
			With frmDonate
				.Text = "About " & Name
				.imgLogo.Image = Logo
				.lblName.Text = Name
				.lblInformation.Text = "Version " & Version & "  (released " & ReleaseDate & ")" & vbCrLf & _
					Copyright & vbCrLf & Company & vbCrLf & "Author:  " & Author & vbCrLf & Website & vbCrLf & vbCrLf & Trademark
			End With

			DisplayDonationScreen(CheckRegistry, DisplayCheckBox)

			' Disposing the default instance makes the next dialog a fresh form.
			frmDonate.Dispose()

		Catch ex As Exception
			LogException(ex, True)
		End Try

	End Sub

End Class
