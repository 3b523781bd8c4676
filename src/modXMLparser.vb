Option Compare Text
Option Strict On
Option Explicit On 
Module modXMLparser
    '======================================================================================================
    ' Returns TagValue, parsed from XMLtext delimited by "<TagName>" and "</TagName>"
    ' Any attributes are returned in the Attributes parameter, e.g., "<TagName attribName="attribValue">"
    '      and ErrMsg is filled if an error occurs
    Friend Function GetXMLtag(ByVal XMLtext As String, ByVal TagName As String, ByRef TagValue As String, _
            Optional ByRef Attributes As String = Nothing, Optional ByRef ErrMsg As String = Nothing) As Boolean
        Try
            Dim EndTag, I As Integer
            ' The first "<TagName" is found, ignoring case. A longer tag that starts with the same
            ' name, such as "<TagNameX", is skipped: the name must end in ">" or white space.
            I = InStr(XMLtext, "<" & TagName, CompareMethod.Text)
            Do While I > 0 AndAlso Mid$(XMLtext, I + Len("<" & TagName), 1).Trim.Trim(">"c) <> ""
                I = InStr(I + 1, XMLtext, "<" & TagName, CompareMethod.Text)
            Loop
            If I = 0 Then
                TagValue = ""
                Attributes = ""
                ErrMsg = "Tag not found:  " & TagName
                GetXMLtag = False
                Exit Function
            End If
            ' Keeps everything after the tag name. For "<a x=1>v</a>" and tag "a", this leaves "
            ' x=1>v</a>".
            TagValue = Mid$(XMLtext, I + Len("<" & TagName))
            EndTag = InStr(TagValue, ("</" & TagName & ">"), CompareMethod.Text)
            If EndTag = 0 Then
                TagValue = ""
                Attributes = ""
                ErrMsg = "End tag not found:  " & TagName
                GetXMLtag = False
                Exit Function
            End If
            TagValue = Microsoft.VisualBasic.Left$(TagValue, EndTag - 1)
            ' An empty element such as "<a></a>" returns an empty TagValue and still succeeds.
            If Microsoft.VisualBasic.Left$(TagValue, 1) = ">" Then
                Attributes = ""
                TagValue = Microsoft.VisualBasic.Mid$(TagValue, 2)
            Else
                ' Attributes keep their leading space (" x=1"). If no ">" comes before the end
                ' tag, Left$ gets -1 and throws, so the Catch returns False.
                Attributes = Microsoft.VisualBasic.Left$(TagValue, InStr(TagValue, ">", CompareMethod.Text) - 1)
                TagValue = Microsoft.VisualBasic.Mid$(TagValue, InStr(TagValue, ">", CompareMethod.Text) + 1)
            End If
            Return True
        Catch ex As Exception
            ErrMsg = Err.Description
            Return False
        End Try
    End Function

    '======================================================================================================
    ' Reads the text of the input file, filling Filetext, and setting ErrMsg to Nothing if successful
    ' If not successful, sets ErrMsg and returns false
    Friend Function ReadXMLfile(ByVal FileName As String, ByRef FileText As String, _
                                Optional ByRef ErrMsg As String = Nothing) As Boolean
        Dim SR As System.IO.StreamReader = Nothing
        Try
            If System.IO.File.Exists(FileName) Then
                SR = New System.IO.StreamReader(FileName)
                FileText = SR.ReadToEnd
                SR.Close()
                ErrMsg = Nothing
                Return True
            Else
                ErrMsg = "File not found:  " & FileName
                Return False
            End If
        Catch ex As Exception
            ErrMsg = ex.Message
            ' Releases the file handle if reading failed after the reader had opened.
            If Not IsNothing(SR) Then SR.Close()
            Return False
        End Try
    End Function

    '======================================================================================================
    ' Writes FileText to the output file, setting ErrMsg to Nothing if successful
    ' If not successful, sets ErrMsg and returns false
    Friend Function WriteXMLfile(ByVal FileName As String, ByVal FileText As String, _
                                Optional ByRef ErrMsg As String = Nothing) As Boolean
        Dim SW As System.IO.StreamWriter = Nothing
        Try
            ' Creates the file or replaces its whole contents, writing UTF-8.
            SW = New System.IO.StreamWriter(FileName)
            SW.Write(FileText)
            SW.Close()
            ErrMsg = Nothing
            Return True
        Catch ex As Exception
            ErrMsg = ex.Message
            If Not IsNothing(SW) Then SW.Close()
            Return False
        End Try
    End Function

End Module
