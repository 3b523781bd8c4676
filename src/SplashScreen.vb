Option Compare Text
Option Explicit On
Option Strict On
Friend Class SplashScreen
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        If m_vb6FormDefInstance Is Nothing Then
            ' Set only while DefInstance is constructing, so the new form becomes the default
            ' instance before the getter assigns it again.
            If m_InitializingDefInstance Then
                m_vb6FormDefInstance = Me
            Else
                Try
                    'For the start-up form, the first instance created is the default instance.
                    If System.Reflection.Assembly.GetExecutingAssembly.EntryPoint.DeclaringType Is Me.GetType Then
                        m_vb6FormDefInstance = Me
                    End If
                Catch
                End Try
            End If
        End If
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Creates the splash screen and shows it at once through Display, with the same seven arguments.
    ''' </summary>
    Public Sub New(ByVal Name As String, ByVal Version As String, ByVal Description As String, ByVal Copyright As String, ByVal Delay As Double, ByVal CloseOnTimeout As Boolean, ByVal AlwaysOnTop As Boolean)
        Me.New()
        Display(Name, Version, Description, Copyright, Delay, CloseOnTimeout, AlwaysOnTop)
    End Sub

	Public Shared Property DefInstance() As SplashScreen
		Get
			' A closed and disposed form, such as one closed by Display, is replaced with a fresh
			' instance on next access.
			If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
				m_InitializingDefInstance = True
				m_vb6FormDefInstance = New SplashScreen()
				m_InitializingDefInstance = False
			End If
			DefInstance = m_vb6FormDefInstance
		End Get
		Set(ByVal value As SplashScreen)
			m_vb6FormDefInstance = value
		End Set
	End Property
	Private Shared m_vb6FormDefInstance As SplashScreen
    Private Shared m_InitializingDefInstance As Boolean

    Private Sub SplashScreen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.SetStyle(ControlStyles.SupportsTransparentBackColor, True)
    End Sub

    Public Sub Display(Optional ByVal Name As String = "WELVINOR Software", Optional ByVal Version As String = "Version 1.0.0", Optional ByVal Description As String = "Quality Software by " & vbCrLf & "Contoso Radio Works", Optional ByVal Copyright As String = "<now>", Optional ByVal Delay As Double = 5.0, Optional ByVal CloseOnTimeout As Boolean = True, Optional ByVal AlwaysOnTop As Boolean = True)
        Dim Threshold As Date
        Try
            Me.lblProductName.Text = Name
            Me.lblVersion.Text = Version
            lblDescription.Text = Description
            ' The "<now>" marker keeps the designer's label text and swaps its "~year~" token for
            ' the current four-digit year.
            If Copyright = "<now>" Then
                lblCopyright.Text = Replace(lblCopyright.Text, "~year~", Format(Now, "yyyy"), , , CompareMethod.Text)
            Else
                lblCopyright.Text = Copyright
            End If
            TopMost = AlwaysOnTop
            Show()
            Threshold = Now.AddSeconds(Delay)
            ' Busy-waits while pumping messages so the form paints and stays responsive; a Delay
            ' of 5.0 returns about five seconds after Show, and zero or negative skips the loop.
            Do While Now < Threshold
                System.Windows.Forms.Application.DoEvents()
            Loop
            ' When false, the form stays visible after Display returns.
            If CloseOnTimeout Then
                Me.Close()
            End If
        Catch ex As Exception
            LogException(ex, True)
            AbortProgram = True
            ExitProgram(False)
        End Try
    End Sub
End Class
