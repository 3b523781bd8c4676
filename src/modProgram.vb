Option Explicit On
Option Strict On

Imports System.IO

''' <summary>Program-wide helpers: error log, exit, registry preferences, delays, documents and the version check.</summary>
Module modProgram

#Region "DECLARATIONS"
	Friend ASCII(127) As String

	''' <summary>Set once the program has begun to end, so the main form's FormClosing does not start it again.</summary>
	Friend ExitInProgress As Boolean = False

	''' <summary>Set before ExitProgram to end at once, without closing the forms.</summary>
	Friend AbortProgram As Boolean = False
#End Region

#Region "PROPERTIES"
	Friend ReadOnly Property MyName As String
		Get
			Return MyInfo.Name
		End Get
	End Property
#End Region

#Region "FUNCTIONS"
	''' <summary>
	''' Reads the PAD file that the PADfileURL setting names and compares its Program_Version with this
	''' program's version. A newer version is offered to the user; otherwise a message is shown only when
	''' ShowCurrent is True.
	''' </summary>
	''' <param name="ErrMsg">[OPTIONAL, ByRef] Text placed in Error Message describing any errors</param>
	Friend Function CheckForNewVersion(ShowCurrent As Boolean, Optional ByRef ErrMsg As String = "") As Boolean

		Try
			Dim PADfile As String = MyInfo.DataPath & MyInfo.Name & "_PAD.xml"
			Dim PADtext As String = ""
			Dim NewVersion As String = ""

			' If the data path does not exist create it
			If Not Directory.Exists(MyInfo.DataPath) Then Directory.CreateDirectory(MyInfo.DataPath)

			' The PAD file is copied into the data folder, then read from there.
			Using Client As New Net.WebClient
				Client.DownloadFile(My.Settings.PADfileURL, PADfile)
			End Using
			If Not ReadXMLfile(PADfile, PADtext, ErrMsg) Then Return False
			If Not GetXMLtag(PADtext, "Program_Version", NewVersion, Nothing, ErrMsg) Then Return False

			If New Version(NewVersion) > New Version(MyInfo.Version) Then
				If MsgBox("Version " & NewVersion & " of " & MyInfo.Name & " is available; this is version " & MyInfo.Version & "." & vbCrLf & vbCrLf & _
					"Open " & MyInfo.Website & " to get it?", MsgBoxStyle.YesNo Or MsgBoxStyle.Information, "NEW VERSION AVAILABLE!") = MsgBoxResult.Yes Then
					Process.Start(MyInfo.Website)
				End If
			ElseIf ShowCurrent Then
				MsgBox(MyInfo.Name & " version " & MyInfo.Version & " is the newest version.", MsgBoxStyle.Information Or MsgBoxStyle.OkOnly, "NO NEW VERSION")
			End If

			Return True

		Catch ex As Exception
			ErrMsg = "FUNCTION:  CheckForNewVersion -- " & ex.Message & vbNewLine
			Return False	' Signal Failure
		End Try

	End Function

	''' <summary>Reads a registry value; Value gets DefaultValue when the key or the value is missing.</summary>
	''' <param name="KeyName">Full key name, starting with HKEY_CURRENT_USER</param>
	''' <param name="ErrMsg">[OPTIONAL, ByRef] Text placed in Error Message describing any errors</param>
	Friend Function GetRegistryKeyValue(KeyName As String, ValueName As String, ByRef Value As String, Optional DefaultValue As String = "", Optional ByRef ErrMsg As String = "") As Boolean

		Try
			' Registry.GetValue gives Nothing when the key is missing, and DefaultValue when only the
			' value is.
			Value = CStr(If(Microsoft.Win32.Registry.GetValue(KeyName, ValueName, DefaultValue), DefaultValue))
			Return True

		Catch ex As Exception
			ErrMsg = "FUNCTION:  GetRegistryKeyValue -- " & ex.Message & vbNewLine
			Return False	' Signal Failure
		End Try

	End Function

	''' <summary>True for "True" or "Yes" in any case, or for a number other than zero.</summary>
	Friend Function IsTrue(Value As String) As Boolean

		Select Case UCase(Trim(Value))
			Case "TRUE", "YES"
				Return True
			Case Else
				Return Val(Value) <> 0
		End Select

	End Function

	''' <summary>Writes a registry value as text, creating the key when it is missing.</summary>
	''' <param name="KeyName">Full key name, starting with HKEY_CURRENT_USER</param>
	''' <param name="ErrMsg">[OPTIONAL, ByRef] Text placed in Error Message describing any errors</param>
	Friend Function SetRegistryKeyValue(KeyName As String, ValueName As String, Value As String, Optional ByRef ErrMsg As String = "") As Boolean

		Try
			Microsoft.Win32.Registry.SetValue(KeyName, ValueName, Value)
			Return True

		Catch ex As Exception
			ErrMsg = "FUNCTION:  SetRegistryKeyValue -- " & ex.Message & vbNewLine
			Return False	' Signal Failure
		End Try

	End Function
#End Region

#Region "METHODS"
	''' <summary>Opens a document with the program the system has for it, or says that it is missing.</summary>
	Friend Sub DisplayDocument(FileName As String, Description As String)

		Try
			If File.Exists(FileName) Then
				Process.Start(FileName)
			Else
				MsgBox("The " & Description & " """ & FileName & """ cannot be found.", MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "FILE NOT FOUND!")
			End If

		Catch ex As Exception
			LogException(ex, True)
		End Try

	End Sub

	''' <summary>
	''' Ends the program. The open forms are closed first, so the main form's FormClosing saves the
	''' window position and settings; with AbortProgram set the program ends at once. With Confirm True
	''' the user is asked first.
	''' </summary>
	Friend Sub ExitProgram(Confirm As Boolean)

		If Confirm AndAlso MsgBox("Exit " & MyInfo.Name & "?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "EXIT PROGRAM") <> MsgBoxResult.Yes Then Exit Sub

		ExitInProgress = True
		If Not AbortProgram Then Application.Exit()
		End

	End Sub

	''' <summary>Fills the ASCII array: element N holds the character with code N.</summary>
	Friend Sub InitASCII()

		For N As Integer = 0 To 127
			ASCII(N) = Chr(N)
		Next N

	End Sub

	''' <summary>Appends the error to the program's log file in DataPath; with Display True it is also shown to the user.</summary>
	Friend Sub LogException(ex As Exception, Display As Boolean)

		If Not Directory.Exists(MyInfo.DataPath) Then Directory.CreateDirectory(MyInfo.DataPath)
		File.AppendAllText(MyInfo.DataPath & MyInfo.Name & ".log", Now.ToString("yyyy-MM-dd HH:mm:ss") & "  " & ex.ToString & vbNewLine)

		If Display Then
			MsgBox(ex.Message & vbNewLine & vbNewLine & "The error is logged in """ & MyInfo.DataPath & MyInfo.Name & ".log"".", MsgBoxStyle.Critical Or MsgBoxStyle.OkOnly, "PROGRAM ERROR!")
		End If

	End Sub

	''' <summary>Waits the given number of seconds; with AllowEvents True the form's events run meanwhile.</summary>
	Friend Sub TimeDelay(Seconds As Double, AllowEvents As Boolean)

		Try
			Dim Threshold As Date = Now.AddSeconds(Seconds)

			Do While Now < Threshold
				If AllowEvents Then Application.DoEvents()
				Threading.Thread.Sleep(10)
			Loop

		Catch ex As Exception
			LogException(ex, True)
		End Try

	End Sub
#End Region

End Module
