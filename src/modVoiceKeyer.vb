' Holds the voice keyer's shared state and persistence: setup parameters kept as name/value rows
' in the "Setup" table of dsSetup, and profiles of ten messages kept in the "Profiles" and
' "Buttons" tables of dsProfiles. Every typed setup property reads and writes through the private
' SetupDataParameter, so dsSetup must be filled before any of them is touched. Profile calls go
' from a DataSet in memory to a strucProfile and back, and each change is saved to strProfilesFile
' straight away. DirectSound device and buffer handles, the PTT and repeat flags and the current
' profile live here as module fields for the rest of the program. Several small helpers log any
' unexpected exception and then stop the program with End.
Option Explicit On
Option Strict On

Module modVoiceKeyer

#Region "STRUCTURES"
	''' <summary>Stores one 'message' (button)</summary>
	Friend Structure strucMessage

		''' <summary>
		''' Index of this message in its profile's Messages array, 0 to 9; SaveProfile writes it to
		''' the Buttons table and GetProfile uses it to place the row.
		''' </summary>
		Public ButtonNr As Integer
		Public ButtonLabel As String
		Public Description As String
		''' <summary>
		''' Holds one of the HARDWARE_TRIGGER_* strings; a new message gets HARDWARE_TRIGGER_NONE.
		''' </summary>
		Public HardwareTrigger As String
		Public WAVfile As String

	End Structure

	''' <summary>Stores one 'profile' (collection of messages)</summary>
	Friend Structure strucProfile

#Region "DECLARATIONS"
		Public Name As String
		''' <summary>
		''' Always ten entries, 0 to 9, once Initialize has run; SaveProfile and GetProfile rely on
		''' that fixed size.
		''' </summary>
		Public Messages() As strucMessage
#End Region

#Region "METHODS"
		''' <summary>Set all data values to default</summary>
		Friend Sub Initialize()

			Name = ""

			' ReDim with an upper bound of 9 gives ten elements and throws away any earlier
			' messages, so this also serves as a reset.
			ReDim Messages(9)

			' A Byte counter is enough because the loop stops at 9; the Do...Loop While body runs
			' for N = 0 through 9, ten passes in all.
			Dim N As Byte = 0

			Do
				With Messages(N)

					' Sets each ButtonNr to its own index, so element 3 reports ButtonNr 3 even
					' when no stored row exists for it.
					.ButtonNr = N
					.ButtonLabel = ""
					.Description = ""
					.HardwareTrigger = HARDWARE_TRIGGER_NONE
					.WAVfile = ""

				End With

				N += CByte(1)

			Loop While N <= 9

		End Sub
#End Region

	End Structure
#End Region

#Region "CONSTANTS"
	''' <summary>
	''' Background colours for the message buttons, one for each state the names give: idle,
	''' repeating, transmitting and unused.
	''' </summary>
	Friend ReadOnly IDLE_COLOR As Color = Color.WhiteSmoke
	Friend ReadOnly REPEAT_COLOR As Color = Color.FromArgb(255, 255, 192)
	Friend ReadOnly TRANSMIT_COLOR As Color = Color.Pink
	Friend ReadOnly UNUSED_COLOR As Color = Color.DarkGray

	''' <summary>
	''' Sentinel of type Short, the same type as CurrentMessage.
	''' </summary>
	Friend Const NO_MESSAGE As Short = -1

	''' <summary>
	''' Text values stored in strucMessage.HardwareTrigger and the Buttons table's HardwareTrigger
	''' column.
	''' </summary>
	Friend Const HARDWARE_TRIGGER_NONE As String = "None"
	Friend Const HARDWARE_TRIGGER_CTS As String = "CTS"
	Friend Const HARDWARE_TRIGGER_DSR As String = "DSR"

	''' <summary>
	''' PORT_NONE is also the default TriggerPort, and PortOkay accepts it, ignoring case, when
	''' AllowNone is True.
	''' </summary>
	Friend Const PORT_NONE As String = "None"
	Friend Const PORT_PTT As String = "PTT Port"

	Friend Const SORT_BY_ID As String = "ID"
	Friend Const SORT_BY_NAME As String = "Name"
#End Region

#Region "DECLARATIONS"
	''' <summary>
	''' Supplies DataPath, which the Create functions make when it is missing, and RegistryKey and
	''' Name, which StartupMessageKeyName joins.
	''' </summary>
	Friend MyInfo As ProgramInformation = New ProgramInformation(2, Nothing, Nothing, Nothing, Nothing)

	Friend strSetupFile As String			' Path / Filename of Setup structure
	Friend dsSetup As DataSet

	Friend strProfilesFile As String			' Path / Filename for Profile structure
	Friend dsProfiles As DataSet
	''' <summary>
	''' Stays Nothing until a profile list has been loaded; ProfilesOkay checks only that it is not
	''' Nothing.
	''' </summary>
	Friend ProfileList() As String = Nothing

	Friend DeviceList As Microsoft.DirectX.DirectSound.DevicesCollection
	''' <summary>
	''' TxAudioDevice and MonitorDevice are also tested for Nothing by TXAudioDeviceOkay and
	''' MonitorAudioDeviceOkay.
	''' </summary>
	Friend TxAudioDevice As Microsoft.DirectX.DirectSound.Device = Nothing
	Friend TxAudioBuffer As Microsoft.DirectX.DirectSound.Buffer = Nothing

	Friend MonitorDevice As Microsoft.DirectX.DirectSound.Device = Nothing
	Friend MonitorBuffer As Microsoft.DirectX.DirectSound.Buffer = Nothing

	Friend ExitFlag As Boolean
	Friend PTTactive As Boolean = False
	Friend RepeatActive As Boolean = False

	Friend CurrentProfile As strucProfile
	''' <summary>
	''' Short so that it can hold NO_MESSAGE (-1) as well as a button index.
	''' </summary>
	Friend CurrentMessage As Short
#End Region

#Region "PROPERTIES"
	Friend Property ActiveProfile As String
		Get
			' Each property below maps one "Setup" row by name; the default given here is passed
			' to the lookup and matches the row that CreateSetupFile writes.
			Return SetupDataParameter("ActiveProfile", "")
		End Get
		Set(value As String)
			SetupDataParameter("ActiveProfile") = value
		End Set
	End Property

	Friend Property AlwaysOnTop As Boolean
		Get
			' Booleans are kept as the text CStr gives them and turned back with CBool.
			Return CBool(SetupDataParameter("AlwaysOnTop", CStr(False)))
		End Get
		Set(value As Boolean)
			SetupDataParameter("AlwaysOnTop") = CStr(value)
		End Set
	End Property

	Friend Property EditProfilesPosition As Point
		Get
			' Points are stored through Point.ToString, for example "{X=120,Y=45}", and read back
			' with StringToPoint, which accepts that form as well as the plain "0,0" default.
			Return StringToPoint(SetupDataParameter("EditProfilesPosition", "0,0"))
		End Get
		Set(value As Point)
			SetupDataParameter("EditProfilesPosition") = value.ToString
		End Set
	End Property

	Friend Property HideButtons As Boolean
		Get
			Return CBool(SetupDataParameter("HideButtons", CStr(False)))
		End Get
		Set(value As Boolean)
			SetupDataParameter("HideButtons") = CStr(value)
		End Set
	End Property

	Friend Property RepeatEnabled As Boolean
		Get
			Return CBool(SetupDataParameter("RepeatEnabled", CStr(False)))
		End Get
		Set(value As Boolean)
			SetupDataParameter("RepeatEnabled") = CStr(value)
		End Set
	End Property

	Friend Property MonitorDeviceName As String
		Get
			Return SetupDataParameter("MonitorDeviceName", "")
		End Get
		Set(value As String)
			SetupDataParameter("MonitorDeviceName") = value
		End Set
	End Property

	Friend Property MonitorOn As Boolean
		Get
			' Reads back whatever the setter stored, which can be False even after True was
			' assigned.
			Return CBool(SetupDataParameter("MonitorOn", "False"))
		End Get
		Set(value As Boolean)
			' Stores True only when a monitor device is usable as well; for example, assigning
			' True while MonitorDeviceName is "" stores "False".
			SetupDataParameter("MonitorOn") = CStr(MonitorAudioDeviceOkay() And value)
		End Set
	End Property

	Friend Property MonitorVolume As Integer
		Get
			' Val reads leading digits and gives 0 for text it can't parse, so a bad stored value
			' reads as 0 and doesn't throw.
			Return CInt(Val(SetupDataParameter("MonitorVolume", "0")))
		End Get
		Set(value As Integer)
			SetupDataParameter("MonitorVolume") = CStr(value)
		End Set
	End Property

	Friend Property PTTDropDelay As Integer
		Get
			Return CInt(Val(SetupDataParameter("PTTDropDelay", "0")))
		End Get
		Set(value As Integer)
			SetupDataParameter("PTTDropDelay") = CStr(value)
		End Set
	End Property

	Friend Property PTTDropDelayOn As Boolean
		Get
			Return CBool(SetupDataParameter("PTTDropDelayOn", CStr(False)))
		End Get
		Set(value As Boolean)
			SetupDataParameter("PTTDropDelayOn") = CStr(value)
		End Set
	End Property

	Friend Property PTTport As String
		Get
			Return SetupDataParameter("PTTport", "")
		End Get
		Set(value As String)
			SetupDataParameter("PTTport") = value
		End Set
	End Property

	Friend Property RepeatDelay As Integer
		Get
			' The fallback given here is "1", while CreateSetupFile writes "10" in a new setup
			' file, so a new file reads as 10.
			Return CInt(Val(SetupDataParameter("RepeatDelay", "1")))
		End Get
		Set(value As Integer)
			SetupDataParameter("RepeatDelay") = CStr(value)
		End Set
	End Property

	Friend Property SetupHardwarePosition As Point
		Get
			Return StringToPoint(SetupDataParameter("SetupHardwarePosition", "0,0"))
		End Get
		Set(value As Point)
			SetupDataParameter("SetupHardwarePosition") = value.ToString
		End Set
	End Property

	Friend Property TriggerPort As String
		Get
			Return SetupDataParameter("TriggerPort", PORT_NONE)
		End Get
		Set(value As String)
			SetupDataParameter("TriggerPort") = value
		End Set
	End Property

	Friend Property TXAudioDeviceName As String
		Get
			Return SetupDataParameter("TXAudioDeviceName", "")
		End Get
		Set(value As String)
			SetupDataParameter("TXAudioDeviceName") = value
		End Set
	End Property

	Friend Property TxAudioVolume As Integer
		Get
			Return CInt(Val(SetupDataParameter("TxAudioVolume", "0")))
		End Get
		Set(value As Integer)
			SetupDataParameter("TxAudioVolume") = CStr(value)
		End Set
	End Property

	Friend Property MainWindowPosition As Point
		Get
			Return StringToPoint(SetupDataParameter("MainWindowPosition", "0,0"))
		End Get
		Set(value As Point)
			SetupDataParameter("MainWindowPosition") = value.ToString
		End Set
	End Property

	Friend Property UseDTRforPTT        As Boolean
		Get
			Return CBool(SetupDataParameter("UseDTRforPTT", CStr(False)))
		End Get
		Set(value As Boolean)
			SetupDataParameter("UseDTRforPTT") = CStr(value)
		End Set
	End Property

	Friend Property UseFunctionKeys        As Boolean
		Get
			Return CBool(SetupDataParameter("UseFunctionKeys", CStr(False)))
		End Get
		Set(value As Boolean)
			SetupDataParameter("UseFunctionKeys") = CStr(value)
		End Set
	End Property

	Friend Property UseRTSforPTT        As Boolean
		Get
			Return CBool(SetupDataParameter("UseRTSforPTT", CStr(False)))
		End Get
		Set(value As Boolean)
			SetupDataParameter("UseRTSforPTT") = CStr(value)
		End Set
	End Property

	''' <summary>
	''' Single path to the "Setup" table: the getter looks up the ParameterValue of the row whose
	''' ParameterName matches, passing strDefault along, and the setter writes to that row.
	''' </summary>
	Private Property SetupDataParameter(strParameter As String, Optional strDefault As String = Nothing) As String
		Get

			Dim ErrMsg As String = ""
			Dim strValue As String = ""

			If GetDataSetValue(dsSetup, _
							"Setup", _
							"ParameterName", _
							strParameter, _
							"ParameterValue", _
							strValue, _
							strDefault, _
							ErrMsg) Then

				Return strValue

			End If

			' On a failed lookup the user sees the error text and the caller gets the literal
			' "***ERROR***" instead of a value.
			MsgBox("Error getting '" & strParameter & "' value!" & vbNewLine & vbNewLine & ErrMsg, MsgBoxStyle.Exclamation, "ERROR SETTING SETUP PARAMETER!")
			Return "***ERROR***"

		End Get
		Set(value As String)

			Dim ErrMsg As String = ""

			If Not SetDataSetValue(dsSetup, _
							"Setup", _
							"ParameterName", _
							strParameter, _
							"ParameterValue", _
							value, _
							ErrMsg) Then

				' A failed write shows a message box and nothing is returned to the caller, so the
				' property assignment still appears to succeed.
				MsgBox("Error setting '" & strParameter & "' value!" & vbNewLine & vbNewLine & ErrMsg, MsgBoxStyle.Exclamation, "ERROR SETTING SETUP PARAMETER!")

			End If

		End Set
	End Property

	Friend ReadOnly Property StartupMessageKeyName As String
		Get
			Try
				' Built by plain concatenation, so any separator between the two parts has to be
				' in RegistryKey already.
				Return MyInfo.RegistryKey & MyInfo.Name

			Catch ex As Exception
				LogException(ex, True)
				End
			End Try
		End Get
	End Property

	Friend ReadOnly Property StartupMessageKeyValue As String
		Get
			Try
				Return "DisplayStartupMessage"

			Catch ex As Exception
				LogException(ex, True)
				End
			End Try
		End Get
	End Property
#End Region

#Region "FUNCTIONS"
	''' <summary>Create a Profiles DataSet file with correct structure</summary>
	''' <param name="ErrMsg">[OPTIONAL, ByRef] Text placed in Error Message describing any errors</param>
	Friend Function CreateProfilesFile(Optional ByRef ErrMsg As String = "") As Boolean

		Try
			Dim column As DataColumn

			' Create Profiles table
			Dim myTable As DataTable = New DataTable("Profiles")

			' Create Name column and add to the table
			column = New DataColumn("ProfileName", System.Type.GetType("System.String"))
			' ProfileName is unique in the Profiles table, so a second row with the same name is
			' rejected; SaveProfile deletes the old rows first for that reason.
			column.AllowDBNull = False
			column.AutoIncrement = False
			column.Unique = True
			column.DefaultValue = ""
			myTable.Columns.Add(column)

			' Create Buttons table
			Dim myButtonsTable As DataTable = New DataTable("Buttons")
			' In Buttons, ProfileName repeats, once for each of a profile's ten message rows, and
			' acts as the link back to Profiles.
			column = New DataColumn("ProfileName", System.Type.GetType("System.String"))
			column.AllowDBNull = False
			column.AutoIncrement = False
			column.Unique = False
			column.DefaultValue = ""
			myButtonsTable.Columns.Add(column)
			' ButtonNr is a Byte column, matching the CByte that GetProfile uses when reading it
			' back.
			column = New DataColumn("ButtonNr", System.Type.GetType("System.Byte"))
			column.AllowDBNull = False
			column.AutoIncrement = False
			column.Unique = False
			column.DefaultValue = 0
			myButtonsTable.Columns.Add(column)
			column = New DataColumn("Label", System.Type.GetType("System.String"))
			column.AllowDBNull = False
			column.AutoIncrement = False
			column.Unique = False
			column.DefaultValue = ""
			myButtonsTable.Columns.Add(column)
			column = New DataColumn("Description", System.Type.GetType("System.String"))
			column.AllowDBNull = False
			column.AutoIncrement = False
			column.Unique = False
			column.DefaultValue = ""
			myButtonsTable.Columns.Add(column)
			column = New DataColumn("HardwareTrigger", System.Type.GetType("System.String"))
			column.AllowDBNull = False
			column.AutoIncrement = False
			column.Unique = False
			column.DefaultValue = ""
			myButtonsTable.Columns.Add(column)
			column = New DataColumn("WAVfile", System.Type.GetType("System.String"))
			column.AllowDBNull = False
			column.AutoIncrement = False
			column.Unique = False
			column.DefaultValue = ""
			myButtonsTable.Columns.Add(column)

			' Create DataSet to hold the tables
			Dim ds As New DataSet
			ds.DataSetName = "VoiceKeyer_Profiles"
			ds.Tables.Add(myTable)
			ds.Tables.Add(myButtonsTable)

			' Marks the new tables as unchanged before they are written to disk.
			ds.AcceptChanges()

			' If the data path does not exist create it
			If Not My.Computer.FileSystem.DirectoryExists(MyInfo.DataPath) Then
				My.Computer.FileSystem.CreateDirectory(MyInfo.DataPath)
			End If

			' Save the data
			Return SaveXMLdata(strProfilesFile, ds, ErrMsg)

		Catch ex As Exception

			ErrMsg = "FUNCTION:  CreateProfilesFile -- " & ex.Message & vbNewLine
			Return False	' Signal Failure

		End Try

	End Function

	''' <summary>Create a Setup DataSet file with correct structure</summary>
	''' <param name="ErrMsg">[OPTIONAL, ByRef] Text placed in Error Message describing any errors</param>
	Friend Function CreateSetupFile(Optional ByRef ErrMsg As String = "") As Boolean

		Try
			Dim column As DataColumn
			Dim myTable As DataTable

			' Create Setup table
			myTable = New DataTable("Setup")
			column = New DataColumn("ParameterName", System.Type.GetType("System.String"))
			myTable.Columns.Add(column)
			column = New DataColumn("ParameterValue", System.Type.GetType("System.String"))
			myTable.Columns.Add(column)

			' Create Setup rows and add to the tables
			myTable.Rows.Add("ActiveProfile", "")
			myTable.Rows.Add("AlwaysOnTop", CStr(False))
			myTable.Rows.Add("EditProfilesPosition", "0,0")
			myTable.Rows.Add("HideButtons", CStr(False))
			myTable.Rows.Add("MainWindowPosition", "0,0")
			myTable.Rows.Add("MonitorDeviceName", "")
			myTable.Rows.Add("MonitorOn", CStr(False))
			myTable.Rows.Add("MonitorVolume", "0")
			myTable.Rows.Add("PTTDropDelay", "0")
			myTable.Rows.Add("PTTDropDelayOn", CStr(False))
			myTable.Rows.Add("PTTport", "")
			myTable.Rows.Add("RepeatDelay", "10")
			myTable.Rows.Add("RepeatEnabled", CStr(False))
			myTable.Rows.Add("SetupHardwarePosition", "0,0")
			myTable.Rows.Add("TriggerPort", PORT_NONE)
			myTable.Rows.Add("TXAudioDeviceName", "")
			myTable.Rows.Add("TxAudioVolume", "0")
			myTable.Rows.Add("UseDTRforPTT", CStr(False))
			myTable.Rows.Add("UseFunctionKeys", CStr(False))
			myTable.Rows.Add("UseRTSforPTT", CStr(False))

			' Create DataSet to hold the tables
			Dim ds As New DataSet
			ds.DataSetName = "VoiceKeyer_Setup_Data"
			ds.Tables.Add(myTable)

			' Accept the changes
			ds.AcceptChanges()

			' If the data path does not exist create it
			If Not My.Computer.FileSystem.DirectoryExists(MyInfo.DataPath) Then
				My.Computer.FileSystem.CreateDirectory(MyInfo.DataPath)
			End If

			' Save the data
			Return SaveXMLdata(strSetupFile, ds, ErrMsg)

		Catch ex As Exception

			ErrMsg = "FUNCTION:  CreateSetupFile -- " & ex.Message & vbNewLine
			Return False	' Signal Failure

		End Try

	End Function

	''' <summary>Delete a profile and all of it's messages</summary>
	''' <param name="strProfile">Name of the profile to delete from the dataset</param>
	''' <param name="ErrMsg">[OPTIONAL, ByRef] Text placed in Error Message describing any errors</param>
	Friend Function DeleteProfile(strProfile As String, Optional ByRef ErrMsg As String = "") As Boolean

		Try

			' Delete any existing profile data
			Dim DataRows() As DataRow = dsProfiles.Tables("Profiles").Select("ProfileName = '" & Replace(strProfile, "'", "''") & "'")
			' No match is not an error: the data is still accepted and saved, and the function
			' returns the save result.
			If DataRows.Length > 0 Then
				For I As Integer = 0 To DataRows.Length - 1
					DataRows(I).Delete()
				Next I
			End If

			' Delete any existing button data
			Dim RowArray() As DataRow = dsProfiles.Tables("Buttons").Select("ProfileName = '" & Replace(strProfile, "'", "''") & "'")
			If RowArray.Length > 0 Then
				For I As Integer = 0 To RowArray.Length - 1
					RowArray(I).Delete()
				Next I
			End If

			' Accept the changes
			dsProfiles.AcceptChanges()

			' And save the data to disk
			Return SaveXMLdata(strProfilesFile, dsProfiles, ErrMsg)

		Catch ex As Exception

			ErrMsg = "FUNCTION:  DeleteProfile -- " & ex.Message & vbNewLine
			Return False	' Signal Failure

		End Try

	End Function

	Friend Function GetProfile(ProfileName As String, ByRef Profile As strucProfile, Optional ByRef ErrMsg As String = "") As Boolean

		Try

			' The profile name must match exactly one row; zero or several are turned into
			' exceptions that the Catch below reports.
			Dim ProfileRows() As DataRow = dsProfiles.Tables("Profiles").Select("ProfileName = '" & Replace(ProfileName, "'", "''") & "'")
			Dim MessageRows() As DataRow
			Dim ButtonNr As Byte

			Select Case ProfileRows.Length
				Case 0
					Throw New ApplicationException("No profile found with name '" & ProfileName & "'!")

				Case 1
					' OK, found one profile row with specified name, initialize and get data from database
					Profile.Initialize()
					Profile.Name = CStr(ProfileRows(0)("ProfileName"))

					' Get messages for this profile
					MessageRows = dsProfiles.Tables("Buttons").Select("ProfileName = '" & Replace(Profile.Name, "'", "''") & "'")
					If MessageRows.Length > 0 Then
						For I As Integer = 0 To MessageRows.Length - 1
							' The stored ButtonNr is used directly as the array index; a value
							' above 9 throws, and the Catch below resets the profile and returns
							' False.
							ButtonNr = CByte(MessageRows(I)("ButtonNr"))
							Profile.Messages(ButtonNr).ButtonNr = ButtonNr
							Profile.Messages(ButtonNr).ButtonLabel = CStr(MessageRows(I)("Label"))
							Profile.Messages(ButtonNr).Description = CStr(MessageRows(I)("Description"))
							Profile.Messages(ButtonNr).HardwareTrigger = CStr(MessageRows(I)("HardwareTrigger"))
							Profile.Messages(ButtonNr).WAVfile = CStr(MessageRows(I)("WAVfile"))

						Next I
					End If

				Case Else
					Throw New ApplicationException("Multiple profiles found with name '" & ProfileName & "'!")

			End Select

			Return True

		Catch ex As Exception

			' Profile is ByRef, so on any failure the caller gets a blank ten-message profile
			' instead of partly loaded data.
			Profile.Initialize()
			ErrMsg = "FUNCTION:  GetProfile -- " & ex.Message & vbNewLine
			Return False	' Signal failure

		End Try

	End Function

	''' <summary>Fill a string with the profile names sorted alphabetically</summary>
	''' <param name="strProfiles">String to be filled with the profile list</param>
	''' <param name="ErrMsg">[OPTIONAL, ByRef] Text placed in Error Message describing any errors</param>
	Friend Function GetProfileList(ByRef strProfiles() As String, Optional ByRef ErrMsg As String = "") As Boolean

		Try
			' An empty filter selects every row, and the second argument sorts them by ProfileName
			' in ascending order.
			Dim DataRows() As DataRow = dsProfiles.Tables("Profiles").Select("", "ProfileName")

			If DataRows.Length = 0 Then
				' An empty table is still a success: the array comes back as Nothing and the
				' function returns True.
				strProfiles = Nothing	' If no profiles defined return a Null string

			Else
				ReDim strProfiles(DataRows.Length - 1)		' Redim string to hold each profile name

				' Fill string with list of profiles
				For I As Integer = 0 To DataRows.Length - 1
					strProfiles(I) = CStr(DataRows(I)("ProfileName"))
				Next I

			End If

			Return True		' Success

		Catch ex As Exception

			strProfiles = Nothing	' If any error return a Null string
			ErrMsg = "FUNCTION:  GetProfileList -- " & ex.Message & vbNewLine
			Return False	' Return error condition

		End Try

	End Function

	''' <summary>Load the profiles dataset file and return a string with a sorted list of the profile names</summary>
	''' <param name="strFile">Profiles structure file to load into memory</param>
	Friend Function LoadProfiles(strFile As String, ByRef strProfiles() As String, Optional ByRef ErrMsg As String = "") As Boolean

		Try
			' Load profiles data into memory
			If Not LoadXMLdata(strFile, dsProfiles, Nothing, ErrMsg) Then
				' Rethrown so that the Catch below adds this function's name in front of the
				' loader's message.
				Throw New ApplicationException(ErrMsg)

			Else
				' After loading, the result and ErrMsg come from GetProfileList.
				Return GetProfileList(strProfiles, ErrMsg)

			End If

		Catch ex As Exception
			ErrMsg = "FUNCTION:  LoadProfiles -- " & ex.Message & vbNewLine
			Return False	' Signal Failure
		End Try

	End Function

	Friend Function MonitorAudioDeviceOkay() As Boolean

		Try
			' Both parts must hold: a monitor device name is saved in setup and a device object
			' exists.
			Return (MonitorDeviceName <> "") And Not IsNothing(MonitorDevice)
		Catch ex As Exception
			LogException(ex, True)
			End
		End Try

	End Function

	Friend Function PortOkay(PortName As String, Optional AllowNone As Boolean = False) As Boolean

		Try
			' And binds tighter than Or, so this is (AllowNone And the name is "none") Or COM plus
			' one digit Or COM plus two digits; for example, "com7" and "COM12" pass, while
			' "COM123" fails, and so does "None" when AllowNone is False.
			Return AllowNone And LCase(PortName) = "none" Or UCase(PortName) Like "COM#" Or UCase(PortName) Like "COM##"

		Catch ex As Exception
			LogException(ex, True)
			End
		End Try

	End Function

	Friend Function ProfilesOkay() As Boolean

		Try
			' True once a profile list exists, even if the profile holds no useful messages.
			Return Not IsNothing(ProfileList)

		Catch ex As Exception
			LogException(ex, True)
			End
		End Try

	End Function

	Friend Function SaveProfile(Profile As strucProfile, Optional ByRef ErrMsg As String = "") As Boolean

		Try

			' Remove any existing data from the tables
			If Not DeleteProfile(Profile.Name, ErrMsg) Then
				Throw New ApplicationException(ErrMsg)
			End If

			' Add new profile
			Dim NewRow As DataRow = dsProfiles.Tables("Profiles").NewRow

			NewRow("ProfileName") = Profile.Name

			' Add row to Profiles table
			dsProfiles.Tables("Profiles").Rows.Add(NewRow)

			' Add message (button) rows to Buttons table
			For N As Integer = 0 To 9
				NewRow = dsProfiles.Tables("Buttons").NewRow

				NewRow("ProfileName") = Profile.Name
				NewRow("ButtonNr") = Profile.Messages(N).ButtonNr
				NewRow("Label") = Profile.Messages(N).ButtonLabel
				NewRow("Description") = Profile.Messages(N).Description
				NewRow("HardwareTrigger") = Profile.Messages(N).HardwareTrigger
				NewRow("WAVfile") = Profile.Messages(N).WAVfile

				' Add row to Buttons table
				dsProfiles.Tables("Buttons").Rows.Add(NewRow)
			Next N

			' Accept the changes
			dsProfiles.AcceptChanges()

			' Save DataSet to disk
			Return SaveXMLdata(strProfilesFile, dsProfiles, ErrMsg)

		Catch ex As Exception
			' Failures here are logged rather than described in ErrMsg, so ErrMsg holds text only
			' when DeleteProfile failed.
			LogException(ex, True)
			Return False	' Signal failure
		End Try

	End Function

	Friend Function StringToPoint(strPoint As String) As Point

		Try
			Dim strX As String = strPoint

			' Removes braces, brackets, X, Y and "=", so "{X=120,Y=45}" becomes "120,45"; the
			' string is split at the comma and each part goes through Val.
			strX = Replace(strX, "(", "")
			strX = Replace(strX, ")", "")
			strX = Replace(strX, "{", "")
			strX = Replace(strX, "}", "")
			strX = Replace(strX, "X", "")
			strX = Replace(strX, "Y", "")
			strX = Replace(strX, "=", "")

			Dim PointPair() As String = Split(strX, ",")

			' A string with no comma leaves only one element, and reading the second throws, which
			' leads to the log-and-End path below.
			Return New Point(CInt(Val(PointPair(0))), CInt(Val(PointPair(1))))

		Catch ex As Exception
			LogException(ex, True)
			End
		End Try

	End Function

	Friend Function TXAudioDeviceOkay() As Boolean

		Try
			' Same rule as MonitorAudioDeviceOkay: both a saved device name and a device object
			' are required.
			Return (TXAudioDeviceName <> "") And Not IsNothing(TxAudioDevice)
		Catch ex As Exception
			LogException(ex, True)
			End
		End Try

	End Function
#End Region

End Module
