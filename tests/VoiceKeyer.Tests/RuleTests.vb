Imports System.Data

''' <summary>The rules that the jobs rest on.</summary>
Public Class RuleTests

    <Fact>
    Public Sub PortOkayTakesComPortsAndNoneOnlyWhenAllowed()
        ' Only COM followed by one or two digits passes, in any letter case, so COM100 and
        ' non-Windows device paths fail.
        Assert.True(PortOkay("COM3"))
        Assert.True(PortOkay("com12"))
        Assert.False(PortOkay("COM100"))
        Assert.False(PortOkay("/dev/ttyS0"))
        ' None passes only when the second argument is True, and an empty name fails even then.
        Assert.False(PortOkay("None"))
        Assert.True(PortOkay("None", True))
        Assert.False(PortOkay("", True))
    End Sub

    <Fact>
    Public Sub StringToPointReadsStoredAndPointText()
        ' Both the plain x,y form and the braced X=, Y= text of Point.ToString are parsed.
        Assert.Equal(New Point(0, 0), StringToPoint("0,0"))
        Assert.Equal(New Point(10, -20), StringToPoint(New Point(10, -20).ToString))
    End Sub

    <Fact>
    Public Sub GetXMLtagFindsValueAndAttributesOrSaysWhy()
        Dim Value As String = "", Attributes As String = "", ErrMsg As String = ""
        ' The tag name matches in any letter case, and the attributes come back with their leading
        ' space.
        Assert.True(GetXMLtag("<a><Program_Version os=""win"">2.1</Program_Version></a>", "program_version", Value, Attributes, ErrMsg))
        Assert.Equal("2.1", Value)
        Assert.Equal(" os=""win""", Attributes)
        ' Program_Version_Date comes first but is passed over, so a longer tag that shares the
        ' prefix does not match.
        Assert.True(GetXMLtag("<Program_Version_Date>2026</Program_Version_Date><Program_Version>2.1</Program_Version>", "Program_Version", Value, Attributes, ErrMsg))
        Assert.Equal("2.1", Value)
        Assert.False(GetXMLtag("<a>2.1</a>", "Program_Version", Value, Attributes, ErrMsg))
        Assert.Equal("Tag not found:  Program_Version", ErrMsg)
        Assert.False(GetXMLtag("<Program_Version>2.1", "Program_Version", Value, Attributes, ErrMsg))
        Assert.Equal("End tag not found:  Program_Version", ErrMsg)
    End Sub

    <Fact>
    Public Sub GetDataSetValueFallsBackToTheDefaultOnlyWhenOneIsGiven()
        Dim ds As New DataSet
        ds.Tables.Add("Setup")
        ds.Tables(0).Columns.Add("ParameterName")
        ds.Tables(0).Columns.Add("ParameterValue")
        ' PTTport holds DBNull, which gives a null value next to a row that has text.
        ds.Tables(0).Rows.Add("PTTport", DBNull.Value)
        ds.Tables(0).Rows.Add("Op's call", "N0CALL")
        Dim Value As String = "", ErrMsg As String = ""

        Assert.True(GetDataSetValue(ds, "Setup", "ParameterName", "Op's call", "ParameterValue", Value, Nothing, ErrMsg))
        Assert.Equal("N0CALL", Value)
        ' A null value succeeds and returns the default when one is given.
        Assert.True(GetDataSetValue(ds, "Setup", "ParameterName", "PTTport", "ParameterValue", Value, "None", ErrMsg))
        Assert.Equal("None", Value)
        ' An empty string counts as a given default, unlike Nothing, so a missing record still
        ' succeeds.
        Assert.True(GetDataSetValue(ds, "Setup", "ParameterName", "Missing", "ParameterValue", Value, "", ErrMsg))
        Assert.Equal("", Value)
        ' With Nothing as the default, a missing record and a null value each fail with their own
        ' message.
        Assert.False(GetDataSetValue(ds, "Setup", "ParameterName", "Missing", "ParameterValue", Value, Nothing, ErrMsg))
        Assert.Equal("Record not found!", ErrMsg)
        Assert.False(GetDataSetValue(ds, "Setup", "ParameterName", "PTTport", "ParameterValue", Value, Nothing, ErrMsg))
        Assert.Equal("Value is null!", ErrMsg)
    End Sub

End Class
