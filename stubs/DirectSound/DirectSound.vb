' STAND-IN for Managed DirectX's Microsoft.DirectX.DirectSound assembly, which is Windows-only, is
' served by no package registry, and needs a sound card. It holds only the members VoiceKeyer calls
' and plays no sound: a buffer reads its WAV file, "plays" for the WAV's own duration, and each Play
' and Stop writes one line to standard output naming the file, the device and the volume.

Namespace Microsoft.DirectX.DirectSound

    ''' <summary>One entry of the device list.</summary>
    Public Class DeviceInformation
        Public ReadOnly Description As String
        Public ReadOnly DriverGuid As Guid

        Friend Sub New(Description As String, DriverGuid As Guid)
            Me.Description = Description
            Me.DriverGuid = DriverGuid
        End Sub
    End Class

    ''' <summary>The sound devices: the primary sound driver (empty GUID) first, then one sound card.</summary>
    Public Class DevicesCollection
        Friend Shared ReadOnly Devices As DeviceInformation() = {
            New DeviceInformation("Primary Sound Driver", Guid.Empty),
            New DeviceInformation("Stand-in Sound Card", New Guid("5c4e2a61-3f0b-4d8e-9a57-1b2c3d4e5f60"))}

        Public ReadOnly Property Count As Integer
            Get
                Return Devices.Length
            End Get
        End Property

        Default Public ReadOnly Property Item(Index As Integer) As DeviceInformation
            Get
                Return Devices(Index)
            End Get
        End Property
    End Class

    Public Enum CooperativeLevel
        Priority = 2
    End Enum

    Public Enum BufferPlayFlags
        [Default] = 0
    End Enum

    Public Class Device
        Implements IDisposable

        Friend ReadOnly Description As String
        Friend Disposed As Boolean = False

        ''' <summary>The primary sound driver.</summary>
        Public Sub New()
            Me.New(Guid.Empty)
        End Sub

        Public Sub New(DriverGuid As Guid)
            Dim Found As DeviceInformation = Array.Find(DevicesCollection.Devices, Function(d) d.DriverGuid = DriverGuid)
            If Found Is Nothing Then Throw New SoundException("No sound device has the driver GUID " & DriverGuid.ToString, -2005401500)
            Description = Found.Description
        End Sub

        ''' <summary>
        ''' Level is ignored and nothing is set, unlike Managed DirectX, where this call sets the
        ''' device's cooperative level for the owner window.
        ''' </summary>
        Public Sub SetCooperativeLevel(Owner As System.Windows.Forms.Control, Level As CooperativeLevel)
            If Owner Is Nothing Then Throw New ArgumentNullException(NameOf(Owner))
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Disposed = True
        End Sub
    End Class

    Public Class BufferDescription
        Public Property ControlFrequency As Boolean
        Public Property ControlPan As Boolean
        Public Property ControlVolume As Boolean
        Public Property GlobalFocus As Boolean
        Public Property StickyFocus As Boolean
    End Class

    Public Class BufferStatus
        Public ReadOnly Playing As Boolean

        Friend Sub New(Playing As Boolean)
            Me.Playing = Playing
        End Sub
    End Class

    ''' <summary>A WAV file loaded for one device. Playing lasts data bytes / byte rate seconds.</summary>
    Public Class Buffer
        Implements IDisposable

        Private ReadOnly FileName As String
        Private ReadOnly DeviceName As String
        Private ReadOnly Duration As TimeSpan
        Private PlayEnds As Date = Date.MinValue

        ''' <summary>Hundredths of a decibel, 0 being full level.</summary>
        Public Property Volume As Integer

        ''' <summary>
        ''' Description is ignored, so Volume takes any value whether or not ControlVolume is set.
        ''' In DirectX, a buffer made without ControlVolume rejects volume changes, and the volume
        ''' must lie between -10000 and 0.
        ''' </summary>
        Public Sub New(FileName As String, Description As BufferDescription, Device As Device)
            If Device Is Nothing Then Throw New ArgumentNullException(NameOf(Device))
            If Device.Disposed Then Throw New ObjectDisposedException(Device.Description)
            Me.FileName = FileName
            DeviceName = Device.Description
            Duration = WavDuration(FileName)
        End Sub

        Public ReadOnly Property Status As BufferStatus
            Get
                Return New BufferStatus(Date.Now < PlayEnds)
            End Get
        End Property

        ''' <summary>
        ''' Priority and Flags are ignored. The only effect is the end time that Status compares
        ''' with the clock.
        ''' </summary>
        Public Sub Play(Priority As Integer, Flags As BufferPlayFlags)
            PlayEnds = Date.Now + Duration
            WriteLine("Play")
        End Sub

        Public Sub [Stop]()
            PlayEnds = Date.MinValue
            WriteLine("Stop")
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            PlayEnds = Date.MinValue
        End Sub

        Private Sub WriteLine(Action As String)
            Console.WriteLine("DirectSound stand-in: " & Action & " """ & FileName & """ on """ & DeviceName & """ at volume " & Volume)
        End Sub

        ''' <summary>Reads a RIFF WAVE file's chunks: the PCM "fmt " chunk gives the byte rate, the "data" chunk the length.</summary>
        Private Shared Function WavDuration(FileName As String) As TimeSpan
            Try
                Using Reader As New IO.BinaryReader(IO.File.OpenRead(FileName))
                    If ChunkName(Reader) <> "RIFF" Then Throw New IO.InvalidDataException("not a RIFF file")
                    Reader.ReadInt32()
                    If ChunkName(Reader) <> "WAVE" Then Throw New IO.InvalidDataException("not a WAVE file")
                    Dim ByteRate As Integer = 0
                    Do
                        Dim Name As String = ChunkName(Reader)
                        Dim Size As Integer = Reader.ReadInt32()
                        Select Case Name
                            Case "fmt "
                                ' Format tag 1 is PCM; channels and sample rate come before the byte rate.
                                If Reader.ReadInt16() <> 1 Then Throw New IO.InvalidDataException("not PCM")
                                Reader.ReadBytes(6)
                                ByteRate = Reader.ReadInt32()
                                Reader.ReadBytes(Size - 12 + (Size And 1))
                            Case "data"
                                If ByteRate <= 0 Then Throw New IO.InvalidDataException("no PCM format chunk before the data")
                                Return TimeSpan.FromSeconds(Size / ByteRate)
                            Case Else
                                Reader.ReadBytes(Size + (Size And 1))
                        End Select
                    Loop
                End Using
            Catch ex As IO.IOException When TypeOf ex Is IO.FileNotFoundException OrElse TypeOf ex Is IO.DirectoryNotFoundException
                Throw New SoundException("File not found: " & FileName, -2147024894)
            Catch ex As Exception
                Throw New SoundException("Invalid WAV file """ & FileName & """: " & ex.Message, -2005401500)
            End Try
        End Function

        Private Shared Function ChunkName(Reader As IO.BinaryReader) As String
            Dim Bytes As Byte() = Reader.ReadBytes(4)
            If Bytes.Length < 4 Then Throw New IO.EndOfStreamException("the file ends early")
            Return Text.Encoding.ASCII.GetString(Bytes)
        End Function
    End Class

    Public Class SecondaryBuffer
        Inherits Buffer

        Public Sub New(FileName As String, Description As BufferDescription, Device As Device)
            MyBase.New(FileName, Description, Device)
        End Sub
    End Class

    Public Class SoundException
        Inherits ApplicationException

        Public ReadOnly ErrorString As String
        Public ReadOnly ErrorCode As Integer

        Public Sub New(ErrorString As String, ErrorCode As Integer)
            MyBase.New(ErrorString)
            Me.ErrorString = ErrorString
            Me.ErrorCode = ErrorCode
        End Sub
    End Class

End Namespace
