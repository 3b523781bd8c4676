Option Explicit On
Option Strict On

Imports System.IO

''' <summary>
''' The program's own information. Name, description, version, copyright, company and trademark
''' come from the program's assembly attributes, which the build file sets.
''' </summary>
Friend Class ProgramInformation

	Friend ReadOnly Name As String
	Friend ReadOnly Description As String
	Friend ReadOnly Version As String
	Friend ReadOnly ReleaseDate As String
	Friend ReadOnly Copyright As String
	Friend ReadOnly Company As String
	Friend ReadOnly Author As String
	Friend ReadOnly Website As String
	Friend ReadOnly Trademark As String
	Friend ReadOnly DataPath As String
	Friend ReadOnly RegistryKey As String

	''' <summary>
	''' VersionParts is how many parts of the assembly version Version shows: 2 gives "1.0". The other
	''' four replace the program's own Author, Website, DataPath and RegistryKey; Nothing, which the
	''' one caller passes for all four, keeps the program's own.
	''' </summary>
	Friend Sub New(VersionParts As Integer, Author As String, Website As String, DataPath As String, RegistryKey As String)

		Dim Info As New ApplicationServices.AssemblyInfo(GetType(ProgramInformation).Assembly)

		Name = Info.Title
		Description = Info.Description
		Version = Info.Version.ToString(VersionParts)
		' The release date is the date the program's assembly was built.
		ReleaseDate = File.GetLastWriteTime(GetType(ProgramInformation).Assembly.Location).ToShortDateString
		Copyright = Info.Copyright
		Company = Info.CompanyName
		Trademark = Info.Trademark

		Me.Author = If(Author, Company)
		Me.Website = If(Website, "http://software.example/")
		' A per-user folder under the application-data folder, apart from the old "GaldaRo" folder
		' that the start moves here.
		Me.DataPath = If(DataPath, Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), Company, Name) & Path.DirectorySeparatorChar)
		' The key that the program's names are appended to, as in the donation key.
		Me.RegistryKey = If(RegistryKey, "HKEY_CURRENT_USER\Software\RNA Software\")

	End Sub

End Class
