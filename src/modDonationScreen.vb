Option Compare Text
Option Explicit On
Option Strict On
Module modDonationScreen
    'This module contains routines used to display a Donation Dialog Box with the option to redirect to the Donation Page.

    Public DisplayDonationCheckBox As Boolean = True
    Public DonationsEnabled As Boolean = True

    Public ReadOnly Property DonationPageURL() As String
        Get
            Return "http://software.example/donate.htm"
        End Get
    End Property

    Public ReadOnly Property DonationPageTitle() As String
        Get
            ' This is a Like pattern where each * matches any run of characters. Option Compare
            ' Text makes it ignore case.
            Return "*FENVEVIK*Software*Donation*Page*"
        End Get
    End Property

    Public ReadOnly Property DonationKeyName() As String
        Get
            ' The key is per user and per program, because MyName is appended.
            Return "HKEY_CURRENT_USER\Software\RNA Software\" & MyName
        End Get
    End Property

    Public ReadOnly Property DonationKeyValue() As String
        Get
            Return "DisplayDonationScreen"
        End Get
    End Property

    Public Sub DisplayDonationScreen(Optional ByVal CheckRegistry As Boolean = True, Optional ByVal DisplayCheckBox As Boolean = True)
        Dim PrefKeySetting As String
        Dim ShowWindow As Boolean
        Try
            ' When donations are disabled, the registry is not read and nothing is shown.
            If DonationsEnabled Then
                PrefKeySetting = ""
                DisplayDonationCheckBox = DisplayCheckBox
                If CheckRegistry Then
                    'Check the Preference setting in the Registry for showing the donation window.
                    GetRegistryKeyValue(DonationKeyName, DonationKeyValue, PrefKeySetting, CStr(True), "")
                    ' The dialog shows only when IsTrue accepts the stored text.
                    ShowWindow = IsTrue(PrefKeySetting)
                Else
                    'Always show the donation window.
                    ShowWindow = True
                End If
                If ShowWindow Then
                    frmDonate.ShowDialog()
                End If
            End If
        Catch ex As Exception
            LogException(ex, True)
            AbortProgram = True
            ExitProgram(False)
        End Try
    End Sub

    Public Sub GoToDonationPage()
        Dim DonePage As System.Diagnostics.Process
        Dim DoneCheck As System.Diagnostics.Process()
        Dim PageActive As Boolean
        Try
            'Open the donation Web Page.
            DonePage = Process.Start(DonationPageURL)
            ' Without this wait the browser window may not exist yet, so the first scan would find
            ' no match and return at once.
            Threading.Thread.Sleep(5000) 'Wait five seconds for browser load.
            PageActive = False
            'Wait while the donation page window is active on screen.
            Do
                DoneCheck = System.Diagnostics.Process.GetProcesses
                PageActive = False
                For Each DonePage In DoneCheck
                    If DonePage.MainWindowTitle Like DonationPageTitle Then
                        PageActive = True
                        Exit For
                    End If
                Next
            Loop While PageActive
        Catch ex As Exception
            ' Errors here are only reported to the user. Unlike DisplayDonationScreen, they do not
            ' end the program.
            MsgBox("An error occurred while trying to open the FENVEVIK Software Donation Page." & vbCrLf & vbCrLf & ex.Message, MsgBoxStyle.Critical, "BROWSER ERROR!")
        End Try
    End Sub

End Module
