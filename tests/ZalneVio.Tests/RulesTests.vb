''' <summary>
''' These tests call the translation table's rule methods directly on a table from LoadTable, with
''' no window open. uriInfo splits a path or address into kind, folder, file name, base and
''' extension. For an unknown kind it leaves the by-reference name and extension as they were
''' ("kept"). The validators reject numbers that contain letters. Low_Sym maps category and type
''' codes to a symbol name and labels unknown pairs "Bogus category_type". GetEnduraSym maps a name
''' back to its codes, and an unknown name gives 0 and 0.
''' </summary>
Public Class RulesTests

    <Theory>
    <InlineData("C:\gps\trip.gpx", "FILE", "C:\gps", "trip.gpx", "trip", "gpx")>
    <InlineData("http://host/icons/a.b.png", "WEB", "http://host/icons", "a.b.png", "a.b", "png")>
    <InlineData("folder/plain", "WEB", "folder", "plain", "plain", "")>
    <InlineData("plain.gpx", "UNKNOWN", "", "kept", "", "kept")>
    Public Sub UriInfoSplitsFolderNameBaseAndExtension(uri As String, kind As String, folder As String, name As String, base As String, ext As String)
        Dim d, f, b, x, t As String
        d = "" : f = "kept" : b = "" : x = "kept" : t = ""
        LoadTable().uriInfo(uri, d, f, b, x, t)
        Assert.Equal({kind, folder, name, base, ext}, {t, d, f, b, x})
    End Sub

    <Fact>
    Public Sub GenerateValuesRefuseLettersInTheirNumbers()
        Dim table = LoadTable()
        Dim value As Double, columns As Integer
        Assert.True(table.validateLat("45", value))
        Assert.False(table.validateLat("45a5", value))
        Assert.False(table.validateLon("-122a5", value))
        Assert.False(table.validateOffset("0a001", value))
        Assert.False(table.validateColumns("a12", columns))
    End Sub

    <Fact>
    Public Sub LowSymMapsCategoryAndTypeAndRefusesBogusOnes()
        Dim table = LoadTable()
        Assert.Equal("Parking", table.Low_Sym("3", "2"))
        Assert.Equal("Bogus 12_1", table.Low_Sym("12", "1"))
        Assert.Equal("Bogus 0_18", table.Low_Sym("0", "18"))
    End Sub

    <Theory>
    <InlineData("Parking", "3", "2")>
    <InlineData("Unknown Thing", "0", "0")>
    Public Sub GetEnduraSymMapsNamesBackInLowSymOrder(symbol As String, category As String, type As String)
        Dim w As New WPT("x", 1, 1, 0, symbol, "")
        w.XSym = symbol
        Dim cat As String = "", typ As String = ""
        LoadTable().GetEnduraSym(w, cat, typ)
        Assert.Equal({category, type}, {cat, typ})
    End Sub
End Class
