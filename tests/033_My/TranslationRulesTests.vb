Imports Xunit

''' <summary>
''' The rules of the sample company's translation to the United States (the database itself is
''' opened through OleDb, which Mono does not implement): the field maps of UnitedStatesTranslator
''' and the string replacement they rest on.
''' </summary>
Public Class TranslationRulesTests

    Private Shared Function Translate(ByVal table As String, ByVal field As String, ByVal value As String, ByRef changed As Boolean) As String
        changed = New UnitedStatesTranslator().TranslateValue(table, field, value)
        Return value
    End Function

    <Fact>
    Public Sub FieldsAreMappedClearedOrLeft()
        Dim changed As Boolean
        ' A City column is matched as a whole value, case aside.
        Assert.Equal("Montgomery", Translate("Cust", "City", "aachen", changed))
        Assert.True(changed)
        Assert.Equal("Aachen Nord", Translate("Cust", "City", "Aachen Nord", changed))
        Assert.False(changed)
        ' Second address lines, units and custom fields are cleared in every table.
        Assert.Equal("", Translate("Warehouse", "Addr2", "Bureau 200", changed))
        Assert.True(changed)
        ' A field no rule names is left as it is.
        Assert.Equal("Aachen", Translate("GLAcct", "AcctNo", "Aachen", changed))
        Assert.False(changed)
    End Sub

    <Fact>
    Public Sub AddressBlocksAreReplacedInsideTheText()
        Dim changed As Boolean
        ' Cities and areas are replaced wherever they appear in the block, inside words too.
        Dim shipTo As String = Translate("InvoiHdr", "ShipTo", "Aachen" & vbCrLf & "AK", changed)
        Assert.True(changed)
        Assert.Equal("Montgomery" & vbCrLf & "GA", shipTo)
        Assert.Equal("1 GAin", Translate("InvoiHdr", "ShipTo", "1 Main", changed))
        ' A suite on the shared street keeps its own street.
        Assert.Equal("1400 Industrial Road", Translate("InvoiHdr", "SoldTo", "1900 Oak St. Suite 300", changed))
        ' A zip or area code that holds a shorter one gets its own code, not the shorter one's.
        Assert.Equal("30303", Translate("InvoiHdr", "SoldTo", "10016", changed))
        Assert.Equal("30303", Translate("InvoiHdr", "SoldTo", "10100", changed))
        Assert.Equal("30060", Translate("InvoiHdr", "SoldTo", "24100", changed))
        Assert.Equal("30060", Translate("InvoiHdr", "SoldTo", "28001", changed))
        Assert.Equal("30303", Translate("InvoiHdr", "ShipTo", "41101", changed))
        Assert.Equal("TN", Translate("InvoiHdr", "ShipTo", "Lara", changed))
        Assert.Equal("GA", Translate("InvoiHdr", "ShipTo", "Victoria", changed))
    End Sub

    <Fact>
    Public Sub NamesHoldingAShorterNameGetTheirOwn()
        Dim changed As Boolean
        Assert.Equal("shower stall, rectangular", Translate("Item", "Descr1", "Longlife Tofu", changed))
        Assert.Equal("table saw", Translate("Item", "Descr1", "Coupe - vin nouveau", changed))
        Assert.Equal("wrench set", Translate("InvoiDet", "Descr", "Coupe - vin nouveau(kit cadeau)", changed))
        Assert.Equal("wire splitter", Translate("Item", "Descr1", "Main d'oeuvre facturable", changed))
        Assert.Equal("wood glue", Translate("PurcDet", "Descr", "Main d'oeuvre expédition", changed))
        Assert.Equal("RCARL", Translate("Empl", "EmplId", "KINGR", changed))
    End Sub

    <Fact>
    Public Sub ReplaceStringModes()
        Dim value As String = "abcABC"
        Utils.ReplaceString(value, "b", "x")
        Assert.Equal("axcAxC", value)
        value = "aaa"
        Utils.ReplaceString(value, "aa", "b")
        Assert.Equal("ba", value)
        value = ""
        Utils.ReplaceString(value, "", "new")
        Assert.Equal("new", value)
        value = "Tortuga Inc."
        Utils.ReplaceString(value, "tortuga", "Country", Utils.ReplaceSearchMode.rsmStartWith)
        Assert.Equal("Country", value)
        value = "Tortuga Inc."
        Utils.ReplaceString(value, "tortuga", "Country", Utils.ReplaceSearchMode.rsmFullStringOnly)
        Assert.Equal("Tortuga Inc.", value)
    End Sub

End Class
