' Moves DataSet contents to and from XML files and strings, reads and writes single cells found by
' a key column, adds typed columns to a DataTable, and swaps DBNull for defaults. Most functions
' catch every exception and report it by returning False with the ByRef ErrMsg filled in, so
' callers must test the result. The cell functions work on a DataSet such as one built by
' LoadXMLdata or LoadXMLstring, and SaveXMLdata writes it back with its schema. Strict typing is
' off here, so Object values reach String, Date and other results through implicit conversion.
Option Strict Off
Option Explicit On

Imports System.Data
Imports System.IO
Imports System.Xml

Module modData

#Region " XML Functions "

    ''' <summary>
    ''' On success ds is replaced by a new DataSet and TableNames holds each table's name in load
    ''' order. Because ds is reassigned before reading, a read that fails part way leaves the caller
    ''' holding the new, possibly partly filled set rather than its old one.
    ''' </summary>
    Friend Function LoadXMLdata(ByVal FileName As String, ByRef ds As DataSet, Optional ByRef TableNames() As String = Nothing, Optional ByRef ErrMsg As String = "") As Boolean
        'This function loads data into a dataset from an XML file.

        Try
            ' Checking first makes the error message name the missing file.
            If Not IO.File.Exists(FileName) Then
                Throw New ApplicationException("XML data file """ & FileName & """ not found!")
            End If

            ds = New DataSet
            ds.ReadXml(FileName)
            ' ReDim discards the caller's array; with zero tables the bounds are 0 To -1, which
            ' gives an empty array rather than an error.
            ReDim TableNames(0 To ds.Tables.Count - 1)
            For i As Integer = 0 To ds.Tables.Count - 1
                TableNames(i) = ds.Tables(i).TableName
            Next

            Return True

        Catch ex As Exception
            ErrMsg = ex.Message
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Same result as LoadXMLdata but read from a string, so there is no existence check; an empty
    ''' or malformed string surfaces as a caught exception and a False return.
    ''' </summary>
    Friend Function LoadXMLstring(ByVal strData As String, ByRef ds As DataSet, Optional ByRef TableNames() As String = Nothing, Optional ByRef ErrMsg As String = "") As Boolean
        'This function loads data into a dataset from an XML string.

        Try
            Dim strReader As New StringReader(strData)
            ds = New DataSet
            ds.ReadXml(strReader)
            ReDim TableNames(0 To ds.Tables.Count - 1)
            For i As Integer = 0 To ds.Tables.Count - 1
                TableNames(i) = ds.Tables(i).TableName
            Next

            Return True

        Catch ex As Exception
            ErrMsg = ex.Message
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Writes data plus an inline schema so column types can be restored when the file is read back
    ''' with LoadXMLdata.
    ''' </summary>
    Friend Function SaveXMLdata(ByVal FileName As String, ByRef ds As DataSet, Optional ByRef ErrMsg As String = "") As Boolean
        'This function saves a dataset (including data) to an XML file.

        Try
            ' If the delete succeeds but WriteXml then fails, the previous file is already gone
            ' and only the error message comes back.
            If IO.File.Exists(FileName) Then IO.File.Delete(FileName)
            ds.WriteXml(FileName, XmlWriteMode.WriteSchema)
            IO.File.SetLastWriteTime(FileName, Now)
            Return True

        Catch ex As Exception
            ErrMsg = "Error saving data to XML file """ & FileName & """:  " & vbCrLf & ex.Message
            Return False
        End Try

    End Function

#End Region

#Region " Dataset Value Functions "

    ''' <summary>
    ''' Returns the value column of the first matching row through strValue. strDefault is a mode
    ''' switch: when it is Nothing, a missing row, a DBNull cell or any exception gives False with
    ''' ErrMsg set; when supplied, even as an empty string, each of those cases sets strValue to the
    ''' default and returns True.
    ''' </summary>
    Friend Function GetDataSetValue(ByRef ds As DataSet, _
                                    ByVal strTable As String, _
                                    ByVal strIndexColumn As String, _
                                    ByVal strIndexValue As String, _
                                    ByVal strValueColumn As String, _
                                    ByRef strValue As String, _
                                    Optional ByVal strDefault As String = Nothing, _
                                    Optional ByRef ErrMsg As String = "") _
                             As Boolean
        'This function gets the value of the specified column for the row
        'corresponding to the specified index.

        Try
            ' The filter compares as text, with single quotes doubled so a key such as it's
            ' becomes 'it''s' and cannot end the literal early.
            Dim rows() As DataRow = ds.Tables(strTable).Select(strIndexColumn & " = '" & Replace(strIndexValue, "'", "''") & "'")
            If rows.Length = 0 Then
                If IsNothing(strDefault) Then
                    ErrMsg = "Record not found!"
                    Return False
                Else
                    strValue = strDefault
                    Return True
                End If
            End If

            ' DBNull is tested first because converting it to String would throw and lose this
            ' specific message.
            If IsDBNull(rows(0)(strValueColumn)) Then
                If IsNothing(strDefault) Then
                    ErrMsg = "Value is null!"
                    Return False
                Else
                    strValue = strDefault
                    Return True
                End If
            End If

            ' With Option Strict Off the cell is converted to String implicitly, so numbers and
            ' dates come back as text.
            strValue = rows(0).Item(strValueColumn)
            Return True

        Catch ex As Exception
            ' Exceptions follow the same default rule, so with a default supplied even a wrong
            ' table or column name returns True with the default.
            If IsNothing(strDefault) Then
                ErrMsg = "Error getting value:  " & ex.Message
                Return False
            Else
                strValue = strDefault
                Return True
            End If
        End Try

    End Function

    ''' <summary>
    ''' Acts as an upsert: with no matching row, a new row is added holding only the index and
    ''' value, other columns taking their defaults; otherwise just the first match is updated. A new
    ''' row that breaks a constraint, such as a non-null column with no default, makes Rows.Add
    ''' throw and False is returned.
    ''' </summary>
    Friend Function SetDataSetValue(ByRef ds As DataSet, _
                                    ByVal strTable As String, _
                                    ByVal strIndexColumn As String, _
                                    ByVal strIndexValue As String, _
                                    ByVal strValueColumn As String, _
                                    ByVal strValue As String, _
                                    Optional ByRef ErrMsg As String = "") As Boolean
        'This function sets the value of the specified column for the row
        'corresponding to the specified index.

        Try
            Dim rows() As DataRow = ds.Tables(strTable).Select(strIndexColumn & " = '" & Replace(strIndexValue, "'", "''") & "'")
            If rows.Length = 0 Then
                Dim row As DataRow = ds.Tables(strTable).NewRow
                row(strIndexColumn) = strIndexValue
                row(strValueColumn) = strValue
                ds.Tables(strTable).Rows.Add(row)
            Else
                rows(0)(strValueColumn) = strValue
            End If
            ' AcceptChanges runs on the whole DataSet, so every pending change in every table, not
            ' only this edit, is marked unchanged.
            ds.AcceptChanges()
            Return True

        Catch ex As Exception
            ErrMsg = "Error setting value:  " & ex.Message
            Return False
        End Try

    End Function

#End Region

#Region " DataTable Column Functions "

    ''' <summary>
    ''' The column type is the runtime type of DefaultValue, so a Nothing default throws and returns
    ''' False. Unlike the typed overloads below, failures here go only to ErrMsg and are not passed
    ''' to LogException.
    ''' </summary>
    Friend Function AddDataColumn(ByRef dt As DataTable, ByVal Name As String, ByVal Caption As String, ByVal AllowNull As Boolean, ByVal IsUnique As Boolean, ByVal DefaultValue As Object, _
                                          Optional ByRef ErrMsg As String = "") As Boolean
        'This function adds a new column to the specified table.

        Try
            Dim column As New DataColumn
            column.DataType = DefaultValue.GetType
            column.ColumnName = Name
            column.Caption = Caption
            column.AllowDBNull = AllowNull
            column.Unique = IsUnique
            ' Like works on DefaultValue as text under Option Strict Off; a non-string default
            ' such as 0 simply fails to match.
            If DefaultValue Like "<auto|*>" Then
                column.AutoIncrement = True
                Dim tempVal As String = DefaultValue
                tempVal = Replace(tempVal, "<auto|", "")
                tempVal = Replace(tempVal, ">|", "")
                ' For "<auto|5>", removing "<auto|" leaves "5>", and Val reads the leading 5 and
                ' stops at the first non-numeric character, giving a seed of 5.
                column.AutoIncrementSeed = Val(tempVal)
            Else
                column.DefaultValue = DefaultValue
            End If
            dt.Columns.Add(column)
            Return True

        Catch ex As Exception
            ErrMsg = ex.Message
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Typed overloads are picked by the compile-time type of DefaultValue, so 0 selects this Int32
    ''' version. Each uses Name as column name and caption, and a failure such as a duplicate name
    ''' is logged through LogException before being returned in ErrMsg.
    ''' </summary>
    Friend Function AddDataColumn(ByRef dt As DataTable, ByVal Name As String, ByVal AllowNull As Boolean, ByVal IsUnique As Boolean, ByVal DefaultValue As Integer, _
                                          Optional ByRef ErrMsg As String = "") As Boolean
        'This function adds a new integer column to the specified table.

        Try
            Dim dc As DataColumn
            dc = New DataColumn
            dc.DataType = System.Type.GetType("System.Int32")
            dc.AllowDBNull = AllowNull
            dc.Unique = IsUnique
            dc.Caption = Name
            dc.ColumnName = Name
            dc.DefaultValue = DefaultValue
            dt.Columns.Add(dc)
            Return True

        Catch ex As Exception
            LogException(ex, False)
            ErrMsg = ex.Message
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Rows added by SetDataSetValue that leave this column unset receive DefaultValue.
    ''' </summary>
    Friend Function AddDataColumn(ByRef dt As DataTable, ByVal Name As String, ByVal AllowNull As Boolean, ByVal IsUnique As Boolean, ByVal DefaultValue As String, _
                                          Optional ByRef ErrMsg As String = "") As Boolean
        'This function adds a new string column to the specified table.

        Try
            Dim dc As DataColumn
            dc = New DataColumn
            dc.DataType = System.Type.GetType("System.String")
            dc.AllowDBNull = AllowNull
            dc.Unique = IsUnique
            dc.Caption = Name
            dc.ColumnName = Name
            dc.DefaultValue = DefaultValue
            dt.Columns.Add(dc)
            Return True

        Catch ex As Exception
            LogException(ex, False)
            ErrMsg = ex.Message
            Return False
        End Try

    End Function

    Friend Function AddDataColumn(ByRef dt As DataTable, ByVal Name As String, ByVal AllowNull As Boolean, ByVal IsUnique As Boolean, ByVal DefaultValue As DateTime, _
                                          Optional ByRef ErrMsg As String = "") As Boolean
        'This function adds a new datetime column to the specified table.

        Try
            Dim dc As DataColumn = New DataColumn
            dc.DataType = System.Type.GetType("System.DateTime")
            dc.AllowDBNull = AllowNull
            dc.Unique = IsUnique
            dc.Caption = Name
            dc.ColumnName = Name
            dc.DefaultValue = DefaultValue
            dt.Columns.Add(dc)
            Return True

        Catch ex As Exception
            LogException(ex, False)
            ErrMsg = ex.Message
            Return False
        End Try

    End Function

    Friend Function AddDataColumn(ByRef dt As DataTable, ByVal Name As String, ByVal AllowNull As Boolean, ByVal IsUnique As Boolean, ByVal DefaultValue As TimeSpan, _
                                          Optional ByRef ErrMsg As String = "") As Boolean
        'This function adds a new timespan column to the specified table.

        Try
            Dim dc As DataColumn = New DataColumn
            dc.DataType = System.Type.GetType("System.TimeSpan")
            dc.AllowDBNull = AllowNull
            dc.Unique = IsUnique
            dc.Caption = Name
            dc.ColumnName = Name
            dc.DefaultValue = DefaultValue
            dt.Columns.Add(dc)
            Return True

        Catch ex As Exception
            LogException(ex, False)
            ErrMsg = ex.Message
            Return False
        End Try

    End Function

    Friend Function AddDataColumn(ByRef dt As DataTable, ByVal Name As String, ByVal AllowNull As Boolean, ByVal IsUnique As Boolean, ByVal DefaultValue As Single, _
                                          Optional ByRef ErrMsg As String = "") As Boolean
        'This function adds a new single column to the specified table.

        Try
            Dim dc As DataColumn = New DataColumn
            dc.DataType = System.Type.GetType("System.Single")
            dc.AllowDBNull = AllowNull
            dc.Unique = IsUnique
            dc.Caption = Name
            dc.ColumnName = Name
            dc.DefaultValue = DefaultValue
            dt.Columns.Add(dc)
            Return True

        Catch ex As Exception
            LogException(ex, False)
            ErrMsg = ex.Message
            Return False
        End Try

    End Function

    Friend Function AddDataColumn(ByRef dt As DataTable, ByVal Name As String, ByVal AllowNull As Boolean, ByVal IsUnique As Boolean, ByVal DefaultValue As Double, _
                                          Optional ByRef ErrMsg As String = "") As Boolean
        'This function adds a new double column to the specified table.

        Try
            Dim dc As DataColumn = New DataColumn
            dc.DataType = System.Type.GetType("System.Double")
            dc.AllowDBNull = AllowNull
            dc.Unique = IsUnique
            dc.Caption = Name
            dc.ColumnName = Name
            dc.DefaultValue = DefaultValue
            dt.Columns.Add(dc)
            Return True

        Catch ex As Exception
            LogException(ex, False)
            ErrMsg = ex.Message
            Return False
        End Try

    End Function

    Friend Function AddDataColumn(ByRef dt As DataTable, ByVal Name As String, ByVal AllowNull As Boolean, ByVal IsUnique As Boolean, ByVal DefaultValue As Boolean, _
                                          Optional ByRef ErrMsg As String = "") As Boolean
        'This function adds a new boolean column to the specified table.

        Try
            Dim dc As DataColumn = New DataColumn
            dc.DataType = System.Type.GetType("System.Boolean")
            dc.AllowDBNull = AllowNull
            dc.Unique = IsUnique
            dc.Caption = Name
            dc.ColumnName = Name
            dc.DefaultValue = DefaultValue
            dt.Columns.Add(dc)
            Return True

        Catch ex As Exception
            LogException(ex, False)
            ErrMsg = ex.Message
            Return False
        End Try

    End Function

#End Region

#Region " DBnull handling functions "

    ''' <summary>
    ''' DBNull becomes DefaultString; other values are converted implicitly to String, so 5 comes
    ''' back as "5", while Nothing, not being DBNull, passes through as Nothing.
    ''' </summary>
    Friend Function GetDBstring(ByVal dbString As Object, Optional ByVal DefaultString As String = "") As String
        'This function returns the specified value (which normally comes from a database).
        'If the value DBNull, the default value is returned instead.

        If IsDBNull(dbString) Then
            dbString = DefaultString
        End If
        Return dbString

    End Function

    ''' <summary>
    ''' DBNull gives DefaultDate; other values are converted to Date implicitly, which throws for
    ''' values that cannot be read as a date.
    ''' </summary>
    Friend Function GetDBdate(ByVal dbDate As Object, Optional ByVal DefaultDate As DateTime = #1/1/1900#) As Date
        'This function returns the specified value (which normally comes from a database).
        'If the value DBNull, the default value is returned instead.

        If IsDBNull(dbDate) Then
            dbDate = DefaultDate
        End If
        Return dbDate

    End Function

    ''' <summary>
    ''' Returns Object, so a non-null value keeps its own type; only the DBNull case yields a
    ''' Double.
    ''' </summary>
    Friend Function GetDBdouble(ByVal dbDouble As Object, Optional ByVal DefaultDouble As Double = 0) As Object
        'This function returns the specified value (which normally comes from a database).
        'If the value DBNull, the default value is returned instead.

        If IsDBNull(dbDouble) Then
            Return DefaultDouble
        Else
            Return dbDouble
        End If

    End Function

    ''' <summary>
    ''' Only Boolean, Char, DateTime and String count as non-numeric; any other type, including
    ''' TimeSpan or Object, gives True.
    ''' </summary>
    Friend Function IsNumericType(ByVal t As Type) As Boolean
        'This function returns True if the passed type is a numeric type.

        If t Is GetType(Boolean) Then
            Return False
        ElseIf t Is GetType(Char) Then
            Return False
        ElseIf t Is GetType(DateTime) Then
            Return False
        ElseIf t Is GetType(String) Then
            Return False
        Else
            Return True
        End If

    End Function

    ''' <summary>
    ''' Both Nothing and DBNull are replaced. With no default passed, one is chosen from t by the
    ''' same four-way split as IsNumericType; every other type gets the Integer 0, so t =
    ''' GetType(Double) yields a boxed Integer 0. A supplied default is returned unchecked against
    ''' t.
    ''' </summary>
    Friend Function NoNull(ByVal dbValue As Object, _
                           ByVal t As Type, _
                           Optional ByVal DefaultValue As Object = Nothing) _
             As Object
        'This function returns a non-null value, depending on the specified type.

        If IsNothing(DefaultValue) Then
            If t Is GetType(Boolean) Then
                DefaultValue = False
            ElseIf t Is GetType(Char) Then
                DefaultValue = ControlChars.NullChar
            ElseIf t Is GetType(DateTime) Then
                DefaultValue = DateTime.MinValue
            ElseIf t Is GetType(String) Then
                DefaultValue = ""
            Else
                DefaultValue = 0
            End If
        End If

        If IsDBNull(dbValue) Or IsNothing(dbValue) Then
            Return DefaultValue
        Else
            Return dbValue
        End If

    End Function

#End Region

End Module
