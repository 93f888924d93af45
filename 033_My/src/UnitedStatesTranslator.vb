Imports Utils
Imports RalleRix

''' <summary>
''' ComVisible(False) keeps this class hidden from COM clients even when the assembly is exposed to
''' COM.
''' </summary>
<System.Runtime.InteropServices.ComVisible(False)> _
Public Class UnitedStatesTranslator
    Implements ITranslator

    ''' <summary>
    ''' Value is passed ByRef, so the caller receives the translated text in place. The return value
    ''' only reports whether that text changed.
    ''' </summary>
    Public Function TranslateValue(ByVal TableName As String, ByVal FieldName As String, ByRef Value As String) As Boolean Implements ITranslator.TranslateValue
        ' oldValue keeps a reference to the incoming string. Strings cannot be changed in place,
        ' so any map that alters Value must assign a new string to it, and oldValue still holds
        ' the original for the comparison at the end. Every branch below, including the ones that
        ' do nothing, falls through to that single comparison.
        Dim oldValue As String = Value

        ' Field names are tested before table names. Every column listed in this outer Select is
        ' handled the same way in whichever table it appears; for example, a "City" column
        ' anywhere gets the city map. Only fields not listed here fall through to the per-table
        ' rules.
        Select Case FieldName
            ' These columns are cleared outright rather than translated, in every table that has
            ' them.
            Case "Addr2", "PurcUnit", "SaleUnit", "StockUnit", _
                 "Web", "Custom1", "Custom2"
                ' Clearing ignores the old content. A field holding any non-empty text reports
                ' True afterwards, while one that already held an empty string reports False,
                ' because "" <> "" is False.
                Value = String.Empty
            ' The suite-specific "1900 Oak St. Suite ..." addresses and the address IDs are
            ' matched as whole fields before ApplyAddressesReplace runs. Once a suite line is
            ' replaced it no longer contains "1900 Oak St.", so the generic entry there cannot
            ' also rewrite it, and each suite keeps its own street.
            Case "Addr1"
                ' On Addr1 the maps run as one chain: customer names and IDs, then the suite lines
                ' and address IDs as whole fields, then street lines, then the company name. Each
                ' call receives Value as the previous call left it, so a later map only sees text
                ' in its already translated form.
                ApplyCustomersReplace(Value)
                ' rsmFullStringOnly is also this method's default. Passing it explicitly makes the
                ' contrast with the SoldTo/ShipTo branch, which passes rsmDefault to the same
                ' method, visible at the call.
                ApplyCustomerAddressesReplace(Value, ReplaceSearchMode.rsmFullStringOnly)
                ' The street map takes no mode argument, so it uses ReplaceString's default
                ' matching, both here and on the SoldTo/ShipTo path.
                ApplyAddressesReplace(Value)
                ' The company name map runs after the street map, so every street line in the
                ' field has been dealt with before the company name is searched for.
                ApplyCieInfoReplace(Value)
            ' SoldTo and ShipTo hold whole multi-line address blocks. For that reason the cities,
            ' areas and zip maps run in rsmDefault mode here, instead of the whole-field mode used
            ' for the single City, Area and Zip columns. The company name map runs last, after all
            ' address parts.
            Case "SoldTo", "ShipTo"
                ApplyCustomersReplace(Value)
                ' With rsmDefault the suite entries can be found inside a multi-line block, not
                ' only when the block consists of the suite line alone. That is why this branch
                ' passes it instead of the whole-field mode used for Addr1.
                ApplyCustomerAddressesReplace(Value, ReplaceSearchMode.rsmDefault)
                ' Street lines are replaced before the city, area and zip maps run. A street line
                ' whose house number equals a short zip key, or whose street name contains a city
                ' key, has therefore been rewritten as a whole before those shorter keys are
                ' searched for.
                ApplyAddressesReplace(Value)
                ' City targets such as Atlanta or Memphis are not country keys, so the country map
                ' that follows cannot undo a city replacement made here.
                ApplyCitiesReplace(Value, ReplaceSearchMode.rsmDefault)
                ' The country target USA contains none of the area keys used by the next step, so
                ' the area map cannot alter a country name already translated here.
                ApplyCountriesReplace(Value)
                ' Areas run after cities and countries. Both area targets, GA and TN, differ from
                ' every zip key, so the zip step that follows leaves a translated area as it is.
                ApplyAreasReplace(Value, ReplaceSearchMode.rsmDefault)
                ApplyZipReplace(Value, ReplaceSearchMode.rsmDefault)
                ' The company name step runs last on this path, after the customer map at the top
                ' of the branch. A block that names the company gets the company target even when
                ' no customer key matched.
                ApplyCieInfoReplace(Value)
            Case "City"
                ' In the City column only a whole value is replaced, so a short key such as Bern
                ' cannot change a longer city name that merely begins with the same letters. The
                ' chain inside the map still applies: a value equal to an earlier entry's target
                ' is replaced again by a later entry with that key.
                ApplyCitiesReplace(Value, ReplaceSearchMode.rsmFullStringOnly)
            Case "Area"
                ' Whole-field matching matters most for the two-letter area keys. A column holding
                ' exactly CA becomes TN, while a longer area name that contains those two letters
                ' is left alone.
                ApplyAreasReplace(Value, ReplaceSearchMode.rsmFullStringOnly)
            Case "Zip"
                ' Whole-field mode keeps short zip keys from matching inside longer codes. For
                ' example, the key 1010 does not touch a stored 10100, which has its own entry.
                ApplyZipReplace(Value, ReplaceSearchMode.rsmFullStringOnly)
            Case "Cntry"
                ' The country map is called without a mode, so Cntry uses ReplaceString's default
                ' matching, unlike the City, Area and Zip columns above.
                ApplyCountriesReplace(Value)
            Case "Contact"
                ' Contact goes only through the contact map. The customer and employee maps are
                ' not applied to it, so only the contact names listed there change.
                ApplyContactsReplace(Value)
            ' Phone and fax numbers are not mapped. Each call generates a new random number, so
            ' these fields change on every run whatever they held.
            Case "Tel", "Tel1", "Fax", "AddrFax"
                ' For this branch the final comparison reports True unless the new random number
                ' happens to equal the stored text. A null or empty phone field is therefore
                ' filled with a number and reported as changed.
                Value = GeneratePhoneNumber()
            ' Only fields not matched above reach this point. A table not listed below, or a field
            ' not listed under its table, is left untouched and the function returns False for it.
            Case Else
                ' A field listed in the outer Select never reaches this table switch. For example,
                ' Cust.City goes through the city map above rather than the customer map, and
                ' Empl.Tel gets a random number rather than the employee map.
                Select Case TableName
                    Case "Item"
                        ' Every column of Item goes through the item map, whatever FieldName is,
                        ' so item codes and descriptions are searched for item names alike.
                        ApplyItemsReplace(Value)
                    Case "Empl"
                        ' Employee columns other than these four are left unchanged.
                        Select Case FieldName
                            Case "EmplId", "FirstName", "LastName"
                                ' The three name columns share one map, so every entry is tried on
                                ' an ID, a first name and a surname alike. Inside the map,
                                ' surnames, first names and IDs run in that order.
                                ApplyEmployeesReplace(Value)
                            ' Employee notes are long free text, so ApplyNotesReplace finds each
                            ' note by its opening words rather than by its full text.
                            Case "Note"
                                ' Only the note map runs on Note, so a name that appears later in
                                ' the note text is not passed through the employee map.
                                ApplyNotesReplace(Value)
                        End Select
                    Case "ChqHdr"
                        Select Case FieldName
                            ' A cheque can be paid to a customer, an employee or a supplier, so
                            ' all three name maps run on PayTo, in this order.
                            Case "PayTo"
                                ' Each map sees the output of the one before it. A PayTo that
                                ' matched a customer has already changed by the time the employee
                                ' and supplier maps search it. Those later maps can still affect
                                ' text that the customer map left unchanged, and text contained in
                                ' its result.
                                ApplyCustomersReplace(Value)
                                ApplyEmployeesReplace(Value)
                                ApplySuppliersReplace(Value)
                            ' Cheque remarks and payee blocks are matched only as whole fields. A
                            ' remark that has extra text around a known phrase is left unchanged.
                            Case "Remarks"
                                ' Only the cheque map runs on Remarks, so a customer or supplier
                                ' name written inside a remark stays as it is.
                                ApplyChequeReplace(Value)
                        End Select
                    Case "Cust"
                        ' Customer columns not handled in the field list above or here are left
                        ' unchanged.
                        Select Case FieldName
                            Case "CustId", "Name"
                                ' CustId and Name share the customer map, which holds both company
                                ' names and five-letter IDs, so either kind of value is covered.
                                ' Other Cust columns, such as City or Tel, were already handled by
                                ' the outer Select.
                                ApplyCustomersReplace(Value)
                            Case "SalesPerson"
                                ' The salesperson column holds an employee name or ID, so it goes
                                ' through the employee map rather than the customer map.
                                ApplyEmployeesReplace(Value)
                        End Select
                    Case "Supp"
                        Select Case FieldName
                            Case "SuppId", "Name"
                                ' Supplier IDs and names share one map. The tax-agency entries at
                                ' the end of that map cover both the agency names and their short
                                ' IDs.
                                ApplySuppliersReplace(Value)
                        End Select
                    Case "Category"
                        ' Every Category column uses the category map, so both the short category
                        ' names and the long descriptions listed there are translated.
                        ApplyCategoriesReplace(Value)
                    Case "Addr"
                        ' AddrId uses the whole-field address-ID map, so only exact address IDs
                        ' are renamed.
                        Select Case FieldName
                            Case "AddrId"
                                ' In whole-field mode an AddrId matches a suite entry from that
                                ' map only if it holds exactly that suite text. In practice only
                                ' the address-ID entries apply to it.
                                ApplyCustomerAddressesReplace(Value, ReplaceSearchMode.rsmFullStringOnly)
                            Case "EntityName"
                                ' EntityName goes only through the customer map, so a supplier or
                                ' employee name stored there stays as it is.
                                ApplyCustomersReplace(Value)
                            Case "Salesman"
                                ApplyEmployeesReplace(Value)
                        End Select
                    Case "AdjItemHdr"
                        ' AdjItemHdr, like Item, sends every one of its columns to the item map.
                        ApplyItemsReplace(Value)
                    Case "CieInfo"
                        Select Case FieldName
                            Case "Name"
                                ' Only the Name column of CieInfo is translated here. Its other
                                ' columns are either handled by the outer Select or left
                                ' unchanged.
                                ApplyCieInfoReplace(Value)
                        End Select
                    Case "DepDet"
                        ' Every column of DepDet goes through the customer map, whatever the
                        ' column is.
                        ApplyCustomersReplace(Value)
                    Case "InvoiHdr"
                        Select Case FieldName
                            Case "SalesPerson"
                                ' Other InvoiHdr columns also reach this point, but they match no
                                ' case and stay unchanged.
                                ApplyEmployeesReplace(Value)
                        End Select
                    Case "ProjInfo"
                        Select Case FieldName
                            Case "ProjId", "Descr"
                                ' Project IDs and descriptions share one map that holds both kinds
                                ' of value, in English and in French.
                                ApplyProjectsReplace(Value)
                        End Select
                    Case "RPDPmtDet"
                        ' Every RPDPmtDet column goes through the deduction-name map, whatever
                        ' FieldName is.
                        ApplyRPDPmtReplace(Value)
                    ' The journal Source column can name an item, so it goes through the item map.
                    Case "GJTrxHdr"
                        Select Case FieldName
                            Case "Source"
                                ApplyItemsReplace(Value)
                        End Select
                    Case "Warehouse"
                        Select Case FieldName
                            Case "WarehouseId", "Name"
                                ' WarehouseId and Name share the warehouse map, which replaces
                                ' full names before the short IDs.
                                ApplyWarehousesReplace(Value)
                        End Select
                    ' The table name is matched exactly as written. Audit text can mention any
                    ' customer, employee, supplier or item, so all of those maps run after the
                    ' audit wording map.
                    Case "AuditTrial"
                        ' The audit wording map runs first. The party and item maps then search
                        ' the translated sentence. Suppliers run before items, so a supplier name
                        ' that contains an item key is replaced whole before the item map could
                        ' change part of it.
                        ApplyAuditTrailReplace(Value)
                        ApplyCustomersReplace(Value)
                        ApplyEmployeesReplace(Value)
                        ApplySuppliersReplace(Value)
                        ApplyItemsReplace(Value)
                    Case "InvoiDet"
                        ' Invoice detail lines send every column to the item map, so a description
                        ' or code holding an item name is translated.
                        ApplyItemsReplace(Value)
                    Case "PurcDet"
                        ' Purchase detail lines are treated exactly like invoice detail lines:
                        ' every column goes through the item map.
                        ApplyItemsReplace(Value)
                    ' Ledger detail text can repeat an automatic-entry marker, a cheque remark or
                    ' any party or item name, so every one of those maps runs over it.
                    Case "GLDet"
                        ' The ledger marker is replaced first. Its English target contains none of
                        ' the keys of the maps that follow, so those maps leave it intact.
                        ApplyGLDetReplace(Value)
                        ' Each cheque entry sets its own whole-field mode, so here too a ledger
                        ' line changes only when it exactly equals a listed remark or payee. A
                        ' longer line that merely contains one is left for the maps below.
                        ApplyChequeReplace(Value)
                        ApplyCustomersReplace(Value)
                        ApplyEmployeesReplace(Value)
                        ' Suppliers run before items, so a supplier name that contains an item key
                        ' is already gone when the item map searches the text.
                        ApplySuppliersReplace(Value)
                        ApplyItemsReplace(Value)
                    Case "GLAcct"
                        Select Case FieldName
                            Case "Descr"
                                ' Only the account description is translated. Account numbers and
                                ' the other GLAcct columns pass through unchanged.
                                ApplyGLAcctReplace(Value)
                        End Select
                    ' Both tax tables hold the same tax names, so they share one map.
                    Case "TaxCode", "TaxGroup"
                        ' Both tables, for any field not handled by the outer Select, go through
                        ' the same tax map.
                        ApplyTaxReplace(Value)
                End Select

        End Select

        ' Returns True only when the text now differs from what came in. Entries whose search and
        ' replacement are the same, such as "DUMON" to "DUMON", leave it False. Visual Basic's <>
        ' treats Nothing and "" as equal, so blanking a null Addr2 to String.Empty also reports no
        ' change.
        Return Value <> oldValue

    End Function

    ''' <summary>
    ''' Payroll deduction names map to United States equivalents. "QPP Contr." does not appear
    ''' inside "QPP/CPP Contr.", so each of those two entries is tried on its own.
    ''' </summary>
    Private Sub ApplyRPDPmtReplace(ByRef Value As String)
        ' The entries run in order on the same value. None of the targets introduced here contains
        ' a key listed after it, so no deduction name is translated twice within one call.
        Utils.ReplaceString(Value, "EI Premiums", "Employment Insurance")
        Utils.ReplaceString(Value, "FSS", "Health and Safety")
        ' This entry maps the text to itself. A field equal to it comes back unchanged, and
        ' TranslateValue reports False for it.
        Utils.ReplaceString(Value, "Federal Income Tax", "Federal Income Tax")
        Utils.ReplaceString(Value, "QHI", "Health Insurance")
        Utils.ReplaceString(Value, "QPIP Contr.", "Paid Leave Contributions")
        Utils.ReplaceString(Value, "QPIP Contr.", "Paid Leave Contributions")
        Utils.ReplaceString(Value, "QPP Contr.", "State Contributions")
        Utils.ReplaceString(Value, "QPP/CPP Contr.", "Federal Pension")
        Utils.ReplaceString(Value, "QPP/CPP Contr.", "State/Federal Pension")
        Utils.ReplaceString(Value, "Quebec Income Tax", "State Income Tax")

    End Sub

    ''' <summary>
    ''' Tax names are matched together with their rates. A source name with a different rate in its
    ''' text is left unchanged.
    ''' </summary>
    Private Sub ApplyTaxReplace(ByRef Value As String)
        ' The three keys do not overlap, and no target contains another key, so the order of these
        ' entries has no effect on the result.
        Utils.ReplaceString(Value, "GST 7%", "State Tax 7%")
        Utils.ReplaceString(Value, "PST 7.5%", "County Tax 7.5%")
        Utils.ReplaceString(Value, "HST 15%", "Harmonized Taxes 15%")
    End Sub

    ''' <summary>
    ''' The two French parental-insurance descriptions are whole-field matches. They therefore stay
    ''' independent even though the second text begins with the first: each description gets its own
    ''' English wording.
    ''' </summary>
    Private Sub ApplyGLAcctReplace(ByRef Value As String)
        ' The province and country words run in the default mode, so a description that holds one
        ' of them followed by other words keeps those other words; only the listed word changes.
        ' They run before the whole-field entries below.
        Utils.ReplaceString(Value, "Quebec", "State")
        Utils.ReplaceString(Value, "Canadian", "Federal")
        Utils.ReplaceString(Value, "Compte de GL généré automatiquement (PASSIF)", "Automatically generated account (PASSIVE)", ReplaceSearchMode.rsmFullStringOnly)
        Utils.ReplaceString(Value, "Ontario", "Washington")
        ' The French descriptions spell the province name in its accented, lowercase form. The
        ' earlier Quebec entry therefore cannot alter them before these whole-field entries run.
        Utils.ReplaceString(Value, "Régime québécois d'assurance parentale", "Parental insurance", ReplaceSearchMode.rsmFullStringOnly)
        Utils.ReplaceString(Value, "Régime québécois d'assurance parentale à payer", "Parental insurance - to pay", ReplaceSearchMode.rsmFullStringOnly)

    End Sub

    ''' <summary>
    ''' Replaces the French marker that identifies automatically generated ledger entries.
    ''' </summary>
    Private Sub ApplyGLDetReplace(ByRef Value As String)
        ' The key includes the angle brackets, so only the bracketed marker is replaced. The same
        ' French words without brackets stay as they are.
        ReplaceString(Value, "<Entrée générée automatiquement>", "<Automatically generated entry>")
    End Sub

    ''' <summary>
    ''' Translates French audit wording; the English target text is used for the audit trail.
    ''' </summary>
    Private Sub ApplyAuditTrailReplace(ByRef Value As String)
        ' These four entries are independent. None of the English targets contains a French key,
        ' so their order among themselves does not matter.
        ReplaceString(Value, "Champ", "Field")
        ReplaceString(Value, "Preferences", "Settings")
        ReplaceString(Value, "Maintenance des périodes fiscales", "Fiscal periods maintenance")
        ReplaceString(Value, "supprimé de la table", "deleted from table")
    End Sub

    ''' <summary>
    ''' Every entry here uses rsmFullStringOnly, so a remark or payee changes only when the whole
    ''' field equals the search text.
    ''' </summary>
    Private Sub ApplyChequeReplace(ByRef Value As String)
        ' Apart from the entries that map a text to itself, no target in this map equals a key. A
        ' value replaced by one entry therefore cannot be matched again by a later one, so each
        ' remark or payee changes at most once per call.
        Utils.ReplaceString(Value, "Accident", "Donation", ReplaceSearchMode.rsmFullStringOnly)
        Utils.ReplaceString(Value, "Cash advance", "Cash advance", ReplaceSearchMode.rsmFullStringOnly)
        Utils.ReplaceString(Value, "Charity donation", "General maintenance", ReplaceSearchMode.rsmFullStringOnly)
        Utils.ReplaceString(Value, "Christmas celebrates", "Christmas Celebrations", ReplaceSearchMode.rsmFullStringOnly)
        Utils.ReplaceString(Value, "Contract 2336", "Contract 2336", ReplaceSearchMode.rsmFullStringOnly)
        Utils.ReplaceString(Value, "General cleaning", "Walkathon donation", ReplaceSearchMode.rsmFullStringOnly)
        Utils.ReplaceString(Value, "Help", "Assistance", ReplaceSearchMode.rsmFullStringOnly)
        Utils.ReplaceString(Value, "New desk", "New desk", ReplaceSearchMode.rsmFullStringOnly)
        Utils.ReplaceString(Value, "Paperboard", "Paperboard", ReplaceSearchMode.rsmFullStringOnly)
        Utils.ReplaceString(Value, "Security system", "Security system", ReplaceSearchMode.rsmFullStringOnly)
        Utils.ReplaceString(Value, "Special Lunch Charges", "Special meal charges", ReplaceSearchMode.rsmFullStringOnly)

        ' From here on the entries cover payee names and payee blocks, matched under the same
        ' whole-field rule as the remarks above.
        Utils.ReplaceString(Value, "Alarmes", "Alarm Systems Inc.", ReplaceSearchMode.rsmFullStringOnly)
        ' Payee blocks are name, street, "city, zip" and country, separated by vbCrLf & vbCrLf. A
        ' block with single line breaks, or any other spacing, does not match.
        Utils.ReplaceString(Value, "Alfreds Futterkiste" & vbCrLf & vbCrLf & "Obere Str. 57" & vbCrLf & vbCrLf & "Berlin, 12209" & vbCrLf & vbCrLf & "Germany", "Fred Richards Renovations" & vbCrLf & vbCrLf & "57 Fox Run Road" & vbCrLf & vbCrLf & "Biloxi, MS, 39500" & vbCrLf & vbCrLf & "USA", ReplaceSearchMode.rsmFullStringOnly)
        Utils.ReplaceString(Value, "Anne Dodsworth" & vbCrLf & vbCrLf & "7 Houndstooth Rd." & vbCrLf & vbCrLf & "London, WG2 7LT" & vbCrLf & vbCrLf & "UK", "Annemarie Rossini" & vbCrLf & vbCrLf & "5 Mulgrove Lane." & vbCrLf & vbCrLf & "Stockbridge, GA, 3005" & vbCrLf & vbCrLf & "USA", ReplaceSearchMode.rsmFullStringOnly)
        Utils.ReplaceString(Value, "Fête Noel", "Christmas Party", ReplaceSearchMode.rsmFullStringOnly)
        Utils.ReplaceString(Value, "Fournitures ABC", "A&B Office Supplies", ReplaceSearchMode.rsmFullStringOnly)
        Utils.ReplaceString(Value, "Janet Leverling" & vbCrLf & vbCrLf & "722 Moss Bay Blvd." & vbCrLf & vbCrLf & "Kirkland, WA, 98033" & vbCrLf & vbCrLf & "USA", "Marianne Palanski" & vbCrLf & vbCrLf & "183C Henderson Road" & vbCrLf & vbCrLf & "Roswell, GA, 30004" & vbCrLf & vbCrLf & "USA", ReplaceSearchMode.rsmFullStringOnly)
        Utils.ReplaceString(Value, "Leka Trading" & vbCrLf & vbCrLf & "471 Serangoon Loop, Suite #402" & vbCrLf & vbCrLf & "Singapore, 0512" & vbCrLf & vbCrLf & "Singapore", "R&L Suppliers" & vbCrLf & vbCrLf & "831 Riverview Plaza" & vbCrLf & vbCrLf & "Pittsburgh, PA, 15202" & vbCrLf & vbCrLf & "USA", ReplaceSearchMode.rsmFullStringOnly)
        Utils.ReplaceString(Value, "Loyer XYZ", "XYZ Rentals", ReplaceSearchMode.rsmFullStringOnly)
        Utils.ReplaceString(Value, "Margaret Peacock" & vbCrLf & vbCrLf & "4110 Old Redmond Rd." & vbCrLf & vbCrLf & "Redmond, WA, 98052" & vbCrLf & vbCrLf & "USA", "Peggy Turner" & vbCrLf & vbCrLf & "97 Redhawk Lane" & vbCrLf & vbCrLf & "Atlanta, GA, 30003" & vbCrLf & vbCrLf & "USA", ReplaceSearchMode.rsmFullStringOnly)
        Utils.ReplaceString(Value, "Michael Suyama" & vbCrLf & vbCrLf & "Coventry House" & vbCrLf & vbCrLf & "Miner Rd." & vbCrLf & vbCrLf & "London, EC2 7JR" & vbCrLf & vbCrLf & "UK", "David Lee" & vbCrLf & vbCrLf & "44 Willow Hill" & vbCrLf & vbCrLf & "Lawrenceville, GA, 30008" & vbCrLf & vbCrLf & "USA", ReplaceSearchMode.rsmFullStringOnly)
        Utils.ReplaceString(Value, "Nancy Davolio" & vbCrLf & vbCrLf & "507 - 20th Ave. E." & vbCrLf & vbCrLf & "Apt. 2A" & vbCrLf & vbCrLf & "Seattle, WA, 98122" & vbCrLf & vbCrLf & "USA", "Linda Davidson" & vbCrLf & vbCrLf & "24 Carriage Crescent" & vbCrLf & vbCrLf & "Atlanta, GA, 30003" & vbCrLf & vbCrLf & "USA", ReplaceSearchMode.rsmFullStringOnly)
        Utils.ReplaceString(Value, "Nettoyage ML", "ML Cleaning Service", ReplaceSearchMode.rsmFullStringOnly)
        Utils.ReplaceString(Value, "Petite caisse", "Petty Cash", ReplaceSearchMode.rsmFullStringOnly)
        Utils.ReplaceString(Value, "Scout St-Marie", "Marietta Scout Troup", ReplaceSearchMode.rsmFullStringOnly)

        Utils.ReplaceString(Value, "Christmas celebrates", "Christmas Celebrations", ReplaceSearchMode.rsmFullStringOnly)
        Utils.ReplaceString(Value, "Security Inc", "Alarm Systems Inc.", ReplaceSearchMode.rsmFullStringOnly)
        Utils.ReplaceString(Value, "Michael Suyama" & vbCrLf & vbCrLf & "Coventry House" & vbCrLf & vbCrLf & "Miner Rd." & vbCrLf & vbCrLf & "London, EC2 7JR" & vbCrLf & vbCrLf & "UK", "Christmas Party", ReplaceSearchMode.rsmFullStringOnly)
        Utils.ReplaceString(Value, "Rent XYZ", "XYZ Rentals", ReplaceSearchMode.rsmFullStringOnly)
        Utils.ReplaceString(Value, "All Cleaning Corp.", "David Lee" & vbCrLf & vbCrLf & "44 Willow Hill" & vbCrLf & vbCrLf & "Lawrenceville, GA, 30008" & vbCrLf & vbCrLf & "USA", ReplaceSearchMode.rsmFullStringOnly)
        Utils.ReplaceString(Value, "St.-Mary Boys", "ML Cleaning Service", ReplaceSearchMode.rsmFullStringOnly)
        Utils.ReplaceString(Value, "Andrew Fuller" & vbCrLf & vbCrLf & "908 W. Capital Way" & vbCrLf & vbCrLf & "Tacoma, WA, 98401" & vbCrLf & vbCrLf & "USA", "Marietta Scout Troup", ReplaceSearchMode.rsmFullStringOnly)

    End Sub

    ''' <summary>
    ''' English and French project names and IDs map onto the same two demo projects. Data entered
    ''' in either language ends up with identical project IDs and descriptions.
    ''' </summary>
    Private Sub ApplyProjectsReplace(ByRef Value As String)

        ' "Non-Perishable Food" contains "Perishable Food", so it is listed first. The longer name
        ' gets its own replacement before the shorter one is tried.
        Utils.ReplaceString(Value, "Non-Perishable Food", "Demo Project B")
        Utils.ReplaceString(Value, "Perishable Food", "Demo Project A")

        ' The ID keys do not contain each other: because of the N, FOODP is not inside FOODNP.
        ' Unlike the English names above, the order of these two entries does not affect the
        ' result.
        Utils.ReplaceString(Value, "FOODNP", "PROJB")
        Utils.ReplaceString(Value, "FOODP", "PROJA")

        ' The French names follow the same order, longer first. Here the shorter key is not inside
        ' the longer one, because the word non sits in the middle, so each name matches only its
        ' own entry.
        Utils.ReplaceString(Value, "Aliments non périssables", "Demo Project B")
        Utils.ReplaceString(Value, "Aliments périssables", "Demo Project A")

        Utils.ReplaceString(Value, "ALIMNP", "PROJB")
        Utils.ReplaceString(Value, "ALIMP", "PROJA")
    End Sub

    ''' <summary>
    ''' The company name is also replaced inside addresses and sold-to and ship-to blocks, since
    ''' those paths call this map too.
    ''' </summary>
    Private Sub ApplyCieInfoReplace(ByRef Value As String)
        Utils.ReplaceString(Value, "Northwind Traders", "Demo Hardware")
    End Sub

    ''' <summary>
    ''' Defaults to whole-field matching; the SoldTo/ShipTo path passes rsmDefault instead. The
    ''' three suite addresses share the "1900 Oak St." prefix, which ApplyAddressesReplace also maps
    ''' on its own to "230 Maple St.".
    ''' </summary>
    Private Sub ApplyCustomerAddressesReplace(ByRef Value As String, Optional ByVal SearchMode As ReplaceSearchMode = ReplaceSearchMode.rsmFullStringOnly)
        ' The three suite keys differ only in the suite number. Each therefore matches only its
        ' own text, both in whole-field mode and in the default mode passed from the SoldTo/ShipTo
        ' branch.
        Utils.ReplaceString(Value, "1900 Oak St. Suite 200", "230 Maple St.", SearchMode)
        Utils.ReplaceString(Value, "1900 Oak St. Suite 300", "1400 Industrial Road", SearchMode)
        Utils.ReplaceString(Value, "1900 Oak St. Suite 400", "298 Fresco Way", SearchMode)

        ' Address IDs "LAUGB1" to "LAUGB3" become "HOMEB1" to "HOMEB3". This keeps the same prefix
        ' that ApplyCustomersReplace gives customer ID "LAUGB".
        Utils.ReplaceString(Value, "LAUGB1", "HOMEB1", SearchMode)
        Utils.ReplaceString(Value, "LAUGB2", "HOMEB2", SearchMode)
        Utils.ReplaceString(Value, "LAUGB3", "HOMEB3", SearchMode)

    End Sub

    ''' <summary>
    ''' Many source cities collapse onto the same target, most of them onto Atlanta, so this map
    ''' cannot be reversed. Defaults to whole-field matching.
    ''' </summary>
    Private Sub ApplyCitiesReplace(ByRef Value As String, Optional ByVal SearchMode As ReplaceSearchMode = ReplaceSearchMode.rsmFullStringOnly)

        ' Entries run in the order listed, and each sees the value left by the ones before it. A
        ' target that is also a key further down is translated again; Paris, described below, is
        ' that case. A target that is a key higher up is not revisited, as the Oviedo entry shows.
        ReplaceString(Value, "Aachen", "Montgomery", SearchMode)
        ReplaceString(Value, "Albuquerque", "Atlanta", SearchMode)
        ReplaceString(Value, "Anchorage", "Cumming", SearchMode)
        ReplaceString(Value, "Ann Arbor", "Atlanta", SearchMode)
        ReplaceString(Value, "Annecy", "St. Petersburg", SearchMode)
        ReplaceString(Value, "Barcelona", "Atlanta", SearchMode)
        ReplaceString(Value, "Barquisimeto", "Memphis", SearchMode)
        ReplaceString(Value, "Bend", "Atlanta", SearchMode)
        ReplaceString(Value, "Bergamo", "Marietta", SearchMode)
        ReplaceString(Value, "Berlin", "Biloxi", SearchMode)
        ReplaceString(Value, "Bern", "Montgomery", SearchMode)
        ReplaceString(Value, "Boise", "Atlanta", SearchMode)
        ReplaceString(Value, "Boston", "Raleigh", SearchMode)
        ReplaceString(Value, "Brandenburg", "Atlanta", SearchMode)
        ReplaceString(Value, "Bruxelles", "Marietta", SearchMode)
        ReplaceString(Value, "Bräcke", "Atlanta", SearchMode)
        ReplaceString(Value, "Buenos Aires", "Jackson", SearchMode)
        ReplaceString(Value, "Butte", "Atlanta", SearchMode)
        ReplaceString(Value, "Campinas", "Atlanta", SearchMode)
        ReplaceString(Value, "Caracas", "Atlanta", SearchMode)
        ReplaceString(Value, "Charleroi", "Biloxi", SearchMode)
        ReplaceString(Value, "Cork", "Atlanta", SearchMode)
        ReplaceString(Value, "Cowes", "Atlanta", SearchMode)
        ReplaceString(Value, "Cunewalde", "Atlanta", SearchMode)
        ReplaceString(Value, "Cuxhaven", "Atlanta", SearchMode)
        ReplaceString(Value, "DETROIT", "Marietta", SearchMode)
        ReplaceString(Value, "Elgin", "Atlanta", SearchMode)
        ReplaceString(Value, "Eugene", "Atlanta", SearchMode)
        ' "Frankfurt a.M." is listed before the shorter "Frankfurt". When matching is not limited
        ' to the whole field, the longer name is therefore still found and gets its own target,
        ' Memphis.
        ReplaceString(Value, "Frankfurt a.M.", "Memphis", SearchMode)
        ReplaceString(Value, "Frankfurt", "Atlanta", SearchMode)
        ReplaceString(Value, "Genève", "Memphis", SearchMode)
        ReplaceString(Value, "Graz", "Montgomery", SearchMode)
        ReplaceString(Value, "Göteborg", "Atlanta", SearchMode)
        ReplaceString(Value, "Helsinki", "Montgomery", SearchMode)
        ReplaceString(Value, "I. de Margarita", "Marietta", SearchMode)
        ReplaceString(Value, "Kirkland", "Roswell", SearchMode)
        ReplaceString(Value, "Köln", "Cumming", SearchMode)
        ReplaceString(Value, "København", "Cumming", SearchMode)
        ReplaceString(Value, "Lander", "Atlanta", SearchMode)
        ReplaceString(Value, "Lappeenranta", "Atlanta", SearchMode)
        ReplaceString(Value, "Leipzig", "Marietta", SearchMode)
        ReplaceString(Value, "Lille", "Montgomery", SearchMode)
        ReplaceString(Value, "Lisboa", "Atlanta", SearchMode)
        ReplaceString(Value, "London", "Atlanta", SearchMode)
        ReplaceString(Value, "Luleå", "Jackson", SearchMode)
        ReplaceString(Value, "Lyngby", "Pittsburgh", SearchMode)
        ReplaceString(Value, "Lyon", "Marietta", SearchMode)
        ReplaceString(Value, "Madrid", "Montgomery", SearchMode)
        ReplaceString(Value, "Manchester", "Chicago", SearchMode)
        ReplaceString(Value, "Mannheim", "Jackson", SearchMode)
        ReplaceString(Value, "Marseille", "Jackson", SearchMode)
        ReplaceString(Value, "Melbourne", "Atlanta", SearchMode)
        ReplaceString(Value, "Montceau", "Santa Fe", SearchMode)
        ReplaceString(Value, "Montréal", "Atlanta", SearchMode)
        ReplaceString(Value, "México D.F.", "Biloxi", SearchMode)
        ReplaceString(Value, "München", "Atlanta", SearchMode)
        ReplaceString(Value, "Münster", "Atlanta", SearchMode)
        ReplaceString(Value, "NEW-YORK", "Atlanta", SearchMode)
        ReplaceString(Value, "Nantes", "Atlanta", SearchMode)
        ReplaceString(Value, "New Orleans", "Dallas", SearchMode)
        ReplaceString(Value, "Osaka", "Atlanta", SearchMode)
        ReplaceString(Value, "Oulu", "Atlanta", SearchMode)
        ' Boston is also a key, but its entry ran higher up. An original Oviedo therefore finishes
        ' as Boston, while an original Boston becomes Raleigh, so the two source cities end up
        ' different.
        ReplaceString(Value, "Oviedo", "Boston", SearchMode)
        ReplaceString(Value, "Paris", "San Francisco", SearchMode)
        ReplaceString(Value, "Portland", "Marietta", SearchMode)
        ReplaceString(Value, "Ravenna", "Atlanta", SearchMode)
        ReplaceString(Value, "Redmond", "Atlanta", SearchMode)
        ReplaceString(Value, "Reggio Emilia", "Atlanta", SearchMode)
        ReplaceString(Value, "Reims", "Memphis", SearchMode)
        ReplaceString(Value, "Resende", "Marietta", SearchMode)
        ReplaceString(Value, "Rio de Janeiro", "Atlanta", SearchMode)
        ReplaceString(Value, "Salerno", "Atlanta", SearchMode)
        ReplaceString(Value, "Salzburg", "Atlanta", SearchMode)
        ReplaceString(Value, "San Cristóbal", "Atlanta", SearchMode)
        ' This entry runs after "Paris" has already been turned into "San Francisco" above. A
        ' value of "Paris" therefore finishes as "Memphis", the same as an original "San
        ' Francisco". Moving this line above the Paris entry would leave Paris as San Francisco.
        ReplaceString(Value, "San Francisco", "Memphis", SearchMode)
        ReplaceString(Value, "Sandvika", "Atlanta", SearchMode)
        ReplaceString(Value, "Seattle", "Atlanta", SearchMode)
        ReplaceString(Value, "Sevilla", "Atlanta", SearchMode)
        ReplaceString(Value, "Singapore", "Pittsburgh", SearchMode)
        ReplaceString(Value, "Stavern", "Biloxi", SearchMode)
        ReplaceString(Value, "Ste-Hyacinthe", "Atlanta", SearchMode)
        ReplaceString(Value, "Stockholm", "Atlanta", SearchMode)
        ReplaceString(Value, "Strasbourg", "Jackson", SearchMode)
        ReplaceString(Value, "Stuttgart", "Atlanta", SearchMode)
        ReplaceString(Value, "Sydney", "Baton Rouge", SearchMode)
        ReplaceString(Value, "São Paulo", "Atlanta", SearchMode)
        ReplaceString(Value, "Tacoma", "Woodstock", SearchMode)
        ReplaceString(Value, "Tokyo", "Atlanta", SearchMode)
        ReplaceString(Value, "Torino", "Atlanta", SearchMode)
        ReplaceString(Value, "Toulouse", "Memphis", SearchMode)
        ReplaceString(Value, "Tsawassen", "Jackson", SearchMode)
        ReplaceString(Value, "Vancouver", "Memphis", SearchMode)
        ReplaceString(Value, "Versailles", "Atlanta", SearchMode)
        ReplaceString(Value, "Walla Walla", "Memphis", SearchMode)
        ReplaceString(Value, "Warszawa", "Montgomery", SearchMode)
        ReplaceString(Value, "Zaandam", "Atlanta", SearchMode)
        ReplaceString(Value, "Århus", "Biloxi", SearchMode)

    End Sub

    Private Sub ApplyAreasReplace(ByRef Value As String, Optional ByVal SearchMode As ReplaceSearchMode = ReplaceSearchMode.rsmFullStringOnly)

        ' Every area becomes either "GA" or "TN". Neither code is itself a search key in this
        ' list, so a value is never rewritten a second time within one call.
        Utils.ReplaceString(Value, "AK", "GA", SearchMode)
        Utils.ReplaceString(Value, "Asturias", "GA", SearchMode)
        Utils.ReplaceString(Value, "BC", "TN", SearchMode)
        Utils.ReplaceString(Value, "CA", "TN", SearchMode)
        Utils.ReplaceString(Value, "Co. Cork", "GA", SearchMode)
        Utils.ReplaceString(Value, "DF", "GA", SearchMode)
        Utils.ReplaceString(Value, "ID", "GA", SearchMode)
        Utils.ReplaceString(Value, "Isle of Wight", "GA", SearchMode)
        ' Lara is listed before LA. Under whole-field matching the order makes no difference,
        ' because each key then matches only a value that is exactly that key.
        Utils.ReplaceString(Value, "Lara", "TN", SearchMode)
        Utils.ReplaceString(Value, "LA", "GA", SearchMode)
        Utils.ReplaceString(Value, "MA", "GA", SearchMode)
        Utils.ReplaceString(Value, "MT", "GA", SearchMode)
        Utils.ReplaceString(Value, "NM", "GA", SearchMode)
        Utils.ReplaceString(Value, "Nueva Esparta", "GA", SearchMode)
        Utils.ReplaceString(Value, "NSW", "GA", SearchMode)
        Utils.ReplaceString(Value, "NY", "GA", SearchMode)
        Utils.ReplaceString(Value, "QC", "GA", SearchMode)
        Utils.ReplaceString(Value, "Québec", "GA", SearchMode)
        Utils.ReplaceString(Value, "RJ", "GA", SearchMode)
        Utils.ReplaceString(Value, "SP", "TN", SearchMode)
        Utils.ReplaceString(Value, "Táchira", "GA", SearchMode)
        Utils.ReplaceString(Value, "Victoria", "GA", SearchMode)
        Utils.ReplaceString(Value, "OR", "GA", SearchMode)
        Utils.ReplaceString(Value, "WA", "GA", SearchMode)
        Utils.ReplaceString(Value, "WY", "GA", SearchMode)

    End Sub

    ''' <summary>
    ''' Each target is a five-digit code, and none of the targets equals a search key in this list.
    ''' Under whole-field matching, a value is therefore replaced at most once per call.
    ''' </summary>
    Private Sub ApplyZipReplace(ByRef Value As String, Optional ByVal SearchMode As ReplaceSearchMode = ReplaceSearchMode.rsmFullStringOnly)

        ' Under whole-field matching the order of these entries does not matter. Under the default
        ' mode used for SoldTo and ShipTo, several longer codes come just before a shorter key
        ' they contain, such as 10100 before 1010 and 41101 before 4110, so the longer code gets
        ' its own target first.
        Utils.ReplaceString(Value, "01-012", "38104", SearchMode)
        Utils.ReplaceString(Value, "01307", "30303", SearchMode)
        Utils.ReplaceString(Value, "02134", "27604", SearchMode)
        Utils.ReplaceString(Value, "02389-673", "30303", SearchMode)
        Utils.ReplaceString(Value, "02389-890", "30303", SearchMode)
        Utils.ReplaceString(Value, "04179", "30060", SearchMode)
        Utils.ReplaceString(Value, "04876-786", "30303", SearchMode)
        Utils.ReplaceString(Value, "05021", "39500", SearchMode)
        Utils.ReplaceString(Value, "05022", "39201", SearchMode)
        Utils.ReplaceString(Value, "05023", "39500", SearchMode)
        Utils.ReplaceString(Value, "05033", "30000", SearchMode)
        Utils.ReplaceString(Value, "0512", "15202", SearchMode)
        Utils.ReplaceString(Value, "05432-043", "36104", SearchMode)
        Utils.ReplaceString(Value, "05442-030", "36104", SearchMode)
        Utils.ReplaceString(Value, "05454-876", "30303", SearchMode)
        Utils.ReplaceString(Value, "05487-020", "30303", SearchMode)
        Utils.ReplaceString(Value, "05634-030", "38103", SearchMode)
        Utils.ReplaceString(Value, "08022", "30303", SearchMode)
        Utils.ReplaceString(Value, "08737-363", "30060", SearchMode)
        Utils.ReplaceString(Value, "10016", "30303", SearchMode)
        Utils.ReplaceString(Value, "10100", "30303", SearchMode)
        Utils.ReplaceString(Value, "1010", "30000", SearchMode)
        Utils.ReplaceString(Value, "10785", "30303", SearchMode)
        Utils.ReplaceString(Value, "1081", "30303", SearchMode)
        Utils.ReplaceString(Value, "1203", "38103", SearchMode)
        Utils.ReplaceString(Value, "12209", "39500", SearchMode)
        Utils.ReplaceString(Value, "13008", "39201", SearchMode)
        Utils.ReplaceString(Value, "1320", "30303", SearchMode)
        Utils.ReplaceString(Value, "14776", "30303", SearchMode)
        Utils.ReplaceString(Value, "1675", "30303", SearchMode)
        Utils.ReplaceString(Value, "1734", "30000", SearchMode)
        Utils.ReplaceString(Value, "1756", "30303", SearchMode)
        Utils.ReplaceString(Value, "2042", "70805", SearchMode)
        Utils.ReplaceString(Value, "21240", "38104", SearchMode)
        Utils.ReplaceString(Value, "24100", "30060", SearchMode)
        Utils.ReplaceString(Value, "27478", "30303", SearchMode)
        Utils.ReplaceString(Value, "28001", "30060", SearchMode)
        Utils.ReplaceString(Value, "2800", "15202", SearchMode)
        Utils.ReplaceString(Value, "28023", "39201", SearchMode)
        Utils.ReplaceString(Value, "28034", "36104", SearchMode)
        Utils.ReplaceString(Value, "3012", "36104", SearchMode)
        Utils.ReplaceString(Value, "3058", "30303", SearchMode)
        Utils.ReplaceString(Value, "31000", "38103", SearchMode)
        Utils.ReplaceString(Value, "33007", "02109", SearchMode)
        Utils.ReplaceString(Value, "3508", "38105", SearchMode)
        Utils.ReplaceString(Value, "41101", "30303", SearchMode)
        Utils.ReplaceString(Value, "4110", "39500", SearchMode)
        Utils.ReplaceString(Value, "42100", "30303", SearchMode)
        Utils.ReplaceString(Value, "44000", "30303", SearchMode)
        Utils.ReplaceString(Value, "44087", "30000", SearchMode)
        Utils.ReplaceString(Value, "48100", "30303", SearchMode)
        Utils.ReplaceString(Value, "48104", "30303", SearchMode)
        Utils.ReplaceString(Value, "48234", "30060", SearchMode)
        Utils.ReplaceString(Value, "4980", "30060", SearchMode)
        Utils.ReplaceString(Value, "5020", "30303", SearchMode)
        Utils.ReplaceString(Value, "5022", "30303", SearchMode)
        Utils.ReplaceString(Value, "50739", "30000", SearchMode)
        Utils.ReplaceString(Value, "51100", "38103", SearchMode)
        Utils.ReplaceString(Value, "52066", "36104", SearchMode)
        Utils.ReplaceString(Value, "53120", "30303", SearchMode)
        Utils.ReplaceString(Value, "5442", "30303", SearchMode)
        Utils.ReplaceString(Value, "545", "30303", SearchMode)
        Utils.ReplaceString(Value, "59000", "36104", SearchMode)
        Utils.ReplaceString(Value, "59801", "30000", SearchMode)
        Utils.ReplaceString(Value, "60439", "30303", SearchMode)
        Utils.ReplaceString(Value, "60528", "38103", SearchMode)
        Utils.ReplaceString(Value, "67000", "39201", SearchMode)
        Utils.ReplaceString(Value, "68306", "39201", SearchMode)
        Utils.ReplaceString(Value, "69004", "30060", SearchMode)
        Utils.ReplaceString(Value, "70117", "75202", SearchMode)
        Utils.ReplaceString(Value, "70563", "30303", SearchMode)
        Utils.ReplaceString(Value, "71300", "30303", SearchMode)
        Utils.ReplaceString(Value, "74000", "33702", SearchMode)
        Utils.ReplaceString(Value, "75004", "94103", SearchMode)
        Utils.ReplaceString(Value, "75012", "30000", SearchMode)
        Utils.ReplaceString(Value, "75016", "30000", SearchMode)
        Utils.ReplaceString(Value, "78000", "30303", SearchMode)
        Utils.ReplaceString(Value, "8010", "36104", SearchMode)
        Utils.ReplaceString(Value, "80805", "30303", SearchMode)
        Utils.ReplaceString(Value, "8200", "39500", SearchMode)
        Utils.ReplaceString(Value, "82520", "30000", SearchMode)
        Utils.ReplaceString(Value, "83720", "30000", SearchMode)
        Utils.ReplaceString(Value, "84100", "30303", SearchMode)
        Utils.ReplaceString(Value, "100", "30303", SearchMode)
        Utils.ReplaceString(Value, "87110", "30303", SearchMode)
        Utils.ReplaceString(Value, "90110", "30303", SearchMode)
        Utils.ReplaceString(Value, "94117", "38104", SearchMode)
        Utils.ReplaceString(Value, "97101", "30303", SearchMode)
        Utils.ReplaceString(Value, "97201", "30000", SearchMode)
        Utils.ReplaceString(Value, "97219", "30060", SearchMode)
        Utils.ReplaceString(Value, "97403", "30303", SearchMode)
        Utils.ReplaceString(Value, "97827", "30303", SearchMode)
        Utils.ReplaceString(Value, "98033", "30004", SearchMode)
        Utils.ReplaceString(Value, "98034", "30060", SearchMode)
        Utils.ReplaceString(Value, "98052", "30003", SearchMode)
        Utils.ReplaceString(Value, "98105", "30007", SearchMode)
        Utils.ReplaceString(Value, "98122", "30303", SearchMode)
        Utils.ReplaceString(Value, "98128", "38104", SearchMode)
        Utils.ReplaceString(Value, "98401", "30001", SearchMode)
        Utils.ReplaceString(Value, "99362", "38103", SearchMode)
        Utils.ReplaceString(Value, "99508", "30000", SearchMode)

        ' Non-numeric postal codes are matched exactly as stored, including letters, inner spaces
        ' and prefixes such as "B-" and "S-".
        Utils.ReplaceString(Value, "9999 ZZ", "30303", SearchMode)
        Utils.ReplaceString(Value, "B-1180", "30060", SearchMode)
        Utils.ReplaceString(Value, "B-6000", "39500", SearchMode)
        Utils.ReplaceString(Value, "EC1 4SD", "12203", SearchMode)
        Utils.ReplaceString(Value, "EC2 5NT", "39201", SearchMode)
        Utils.ReplaceString(Value, "EC2 7JR", "30008", SearchMode)
        Utils.ReplaceString(Value, "H1J 1C3", "30060", SearchMode)
        Utils.ReplaceString(Value, "H3A 1Y2", "30000", SearchMode)
        Utils.ReplaceString(Value, "J2S 7S8", "30303", SearchMode)
        Utils.ReplaceString(Value, "M14 GSD", "60603", SearchMode)
        Utils.ReplaceString(Value, "OX15 4NB", "30000", SearchMode)
        Utils.ReplaceString(Value, "PO31 7PJ", "30303", SearchMode)
        Utils.ReplaceString(Value, "RG1 9SP", "30303", SearchMode)
        Utils.ReplaceString(Value, "S-123 45", "30303", SearchMode)
        Utils.ReplaceString(Value, "S-345 67", "30303", SearchMode)
        Utils.ReplaceString(Value, "S-844 67", "30303", SearchMode)
        Utils.ReplaceString(Value, "S-958 22", "39201", SearchMode)
        Utils.ReplaceString(Value, "SW1 8JR", "30003", SearchMode)
        Utils.ReplaceString(Value, "SW7 1RZ", "30060", SearchMode)
        Utils.ReplaceString(Value, "T2F 8M4", "39201", SearchMode)
        Utils.ReplaceString(Value, "V3F 2K1", "38103", SearchMode)
        Utils.ReplaceString(Value, "WA1 1DP", "39500", SearchMode)
        Utils.ReplaceString(Value, "WG2 7LT", "30005", SearchMode)
        Utils.ReplaceString(Value, "WX1 6LT", "36104", SearchMode)
        Utils.ReplaceString(Value, "WX3 6FW", "36104", SearchMode)

    End Sub

    ''' <summary>
    ''' Every listed country becomes "USA". "Singapore" is also a key in ApplyCitiesReplace. On the
    ''' SoldTo/ShipTo path the city map runs before this one, so it sees "Singapore" first.
    ''' </summary>
    Private Sub ApplyCountriesReplace(ByRef Value As String)
        ' No country key occurs inside USA, and USA is not itself a key. Each country name
        ' therefore changes at most once, and running the map again leaves USA as it is.
        Utils.ReplaceString(Value, "Argentina", "USA")

        Utils.ReplaceString(Value, "Australia", "USA")
        Utils.ReplaceString(Value, "Austria", "USA")
        Utils.ReplaceString(Value, "Belgium", "USA")
        Utils.ReplaceString(Value, "Brazil", "USA")
        Utils.ReplaceString(Value, "Canada", "USA")
        Utils.ReplaceString(Value, "Denmark", "USA")
        Utils.ReplaceString(Value, "Finland", "USA")
        Utils.ReplaceString(Value, "France", "USA")
        Utils.ReplaceString(Value, "Germany", "USA")
        Utils.ReplaceString(Value, "Ireland", "USA")
        Utils.ReplaceString(Value, "Italy", "USA")
        Utils.ReplaceString(Value, "Japan", "USA")
        Utils.ReplaceString(Value, "Mexico", "USA")
        Utils.ReplaceString(Value, "Netherlands", "USA")
        Utils.ReplaceString(Value, "Norway", "USA")
        Utils.ReplaceString(Value, "Poland", "USA")
        Utils.ReplaceString(Value, "Portugal", "USA")
        Utils.ReplaceString(Value, "Singapore", "USA")
        Utils.ReplaceString(Value, "Spain", "USA")
        Utils.ReplaceString(Value, "Sweden", "USA")
        Utils.ReplaceString(Value, "Switzerland", "USA")
        Utils.ReplaceString(Value, "UK", "USA")
        Utils.ReplaceString(Value, "Venezuela", "USA")

    End Sub

    ''' <summary>
    ''' Contacts are mapped full name to full name. Some targets are shared with other maps. For
    ''' example, "Ana Trujillo" here and the customer "Ana Trujillo Emparedados y helados" both
    ''' become "Ann Davidson".
    ''' </summary>
    Private Sub ApplyContactsReplace(ByRef Value As String)
        ' Each key pairs a first name with a surname. Contacts who share only a surname, or only a
        ' first name, therefore get separate targets. The map runs on the Contact column in the
        ' default mode.
        Utils.ReplaceString(Value, "Alejandra Camino", "Steven Piper")
        Utils.ReplaceString(Value, "Alexander Feuer", "Madeline Jessup")
        Utils.ReplaceString(Value, "Ana Trujillo", "Ann Davidson")
        Utils.ReplaceString(Value, "Anabela Domingues", "Maria Powter")
        Utils.ReplaceString(Value, "André Fonseca", "Janet Wilding")
        Utils.ReplaceString(Value, "Ann Devon", "Devon Jones")
        Utils.ReplaceString(Value, "Anne Heikkonen", "Heather Simmons")
        Utils.ReplaceString(Value, "Annette Roulet", "Sarandi Modongo")
        Utils.ReplaceString(Value, "Antonio Moreno", "Antonio Sanchez")
        Utils.ReplaceString(Value, "Antonio del Valle Saavedra", "Mario DeSilva")
        Utils.ReplaceString(Value, "Aria Cruz", "Fernando Cruz")
        Utils.ReplaceString(Value, "Art Braunschweiger", "Arnie Spratz")
        Utils.ReplaceString(Value, "Beate Vileid", "Betty Horton")
        Utils.ReplaceString(Value, "Bernardo Batista", "Vernon Torrence")
        Utils.ReplaceString(Value, "Carine Schmitt", "Marta Johansson")
        Utils.ReplaceString(Value, "Carlos Diaz", "Phil Jackson")
        Utils.ReplaceString(Value, "Carlos González", "Jonas Carlisle")
        Utils.ReplaceString(Value, "Carlos Hernández", "Rosalie Guerdon")
        Utils.ReplaceString(Value, "Catherine Dewey", "Hank Deward")
        Utils.ReplaceString(Value, "Chandra Leka", "Paul Belier")
        Utils.ReplaceString(Value, "Chantal Goulet", "Howard Steel")
        Utils.ReplaceString(Value, "Charlotte Cooper", "Cooper Davis")
        Utils.ReplaceString(Value, "Cheryl Saylor", "Norman Rider")
        Utils.ReplaceString(Value, "Christina Berglund", "Christy Caldwell")
        Utils.ReplaceString(Value, "Daniel Tonini", "Zeke Lakeland")
        Utils.ReplaceString(Value, "Diego Roel", "Martin Allen")
        Utils.ReplaceString(Value, "Dirk Luchte", "Dick Fowler")
        Utils.ReplaceString(Value, "Dominique Perrier", "Dominic Camero")
        Utils.ReplaceString(Value, "Eduardo Saavedra", "Yolanda Bridgewood")
        Utils.ReplaceString(Value, "Eliane Noz", "Ariane Columbus")
        Utils.ReplaceString(Value, "Elio Rossi", "Russ Mancini")
        Utils.ReplaceString(Value, "Elizabeth Brown", "Hampton Corey")
        Utils.ReplaceString(Value, "Elizabeth Lincoln", "Lincoln Homers")
        Utils.ReplaceString(Value, "Felipe Izquierdo", "Janet Powers")
        Utils.ReplaceString(Value, "Fran Wilson", "Frances James")
        Utils.ReplaceString(Value, "Francisco Chang", "Buck Johnson")
        Utils.ReplaceString(Value, "Frédérique Citeaux", "Caesar Morro")
        Utils.ReplaceString(Value, "Georg Pipps", "Georgia DiAngelo")
        Utils.ReplaceString(Value, "Giovanni Giudici", "Mary Bandero")
        Utils.ReplaceString(Value, "Giovanni Rovelli", "Bernard Walker")
        Utils.ReplaceString(Value, "Guillermo Fernández", "Herbert Stone")
        Utils.ReplaceString(Value, "Guylène Nodier", "John Tubashi")
        Utils.ReplaceString(Value, "Hanna Moos", "Bill Bradley")
        Utils.ReplaceString(Value, "Hari Kumar", "Jennifer Martin")
        Utils.ReplaceString(Value, "Helen Bennett", "Marielle Prudence")
        Utils.ReplaceString(Value, "Helvetius Nagy", "George Manning")
        Utils.ReplaceString(Value, "Henriette Pfalzheim", "Henry Madison")
        Utils.ReplaceString(Value, "Horst Kloss", "Erica Frenier")
        Utils.ReplaceString(Value, "Howard Snyder", "Bob Tyler")
        Utils.ReplaceString(Value, "Ian Devling", "Sean Gallagher")
        Utils.ReplaceString(Value, "Isabel de Castro", "Bella Caruso")
        Utils.ReplaceString(Value, "Jaime Yorres", "Jalinda Holmes")
        Utils.ReplaceString(Value, "Janete Limeira", "Tanya Amato")
        Utils.ReplaceString(Value, "Janine Labrune", "Melinda Packard")
        Utils.ReplaceString(Value, "Jean Fresnière", "Nancy Palmer")
        Utils.ReplaceString(Value, "Jean-Guy Lauzon", "Henry Fletcher")
        Utils.ReplaceString(Value, "John Steel", "John Chilton")
        Utils.ReplaceString(Value, "Jonas Bergulfsen", "Diana Sutherland")
        Utils.ReplaceString(Value, "Jose Pavarotti", "Jose Pommero")
        Utils.ReplaceString(Value, "José Pedro Freyre", "Elena Fredericks")
        Utils.ReplaceString(Value, "Jytte Petersen", "Harry James")
        Utils.ReplaceString(Value, "Karin Josephs", "Manny Rosa")
        Utils.ReplaceString(Value, "Karl Jablonski", "David Dodd")
        Utils.ReplaceString(Value, "Lars Peterson", "Larry Goldbloom")
        Utils.ReplaceString(Value, "Laurence Lebihan", "Gary Northern")
        Utils.ReplaceString(Value, "Lino Rodriguez", "Harvey Bellamy")
        Utils.ReplaceString(Value, "Liu Wong", "Alan Longstreet")
        Utils.ReplaceString(Value, "Liz Nixon", "Linda Hyde")
        Utils.ReplaceString(Value, "Lúcia Carvalho", "Carrie Donovan")
        Utils.ReplaceString(Value, "Manuel Pereira", "Dale Fisher")
        Utils.ReplaceString(Value, "Maria Larsson", "Harold Magnussen")
        Utils.ReplaceString(Value, "Marie Bertrand", "Ezekiel Purdee")
        Utils.ReplaceString(Value, "Marie Delamare", "Maria Hernandez")
        Utils.ReplaceString(Value, "Mario Pontes", "Matt Older")
        Utils.ReplaceString(Value, "Martin Bein", "Marilyn Hammond")
        Utils.ReplaceString(Value, "Martine Rancé", "Henry Watson")
        Utils.ReplaceString(Value, "Martín Sommer", "Martín Day")
        Utils.ReplaceString(Value, "Mary Saveley", "Jerry Sanders")
        Utils.ReplaceString(Value, "Matti Karttunen", "Martha Bridges")
        Utils.ReplaceString(Value, "Maurizio Moroni", "Joe Natchez")
        Utils.ReplaceString(Value, "Mayumi Ohno", "Sonny Marshall")
        Utils.ReplaceString(Value, "Michael Björn", "Mike Spandoni")
        Utils.ReplaceString(Value, "Michael Holz", "Mitch Hamel")
        Utils.ReplaceString(Value, "Miguel Angel Paolino", "Miguel Santana")
        Utils.ReplaceString(Value, "Niels Petersen", "Dan Manchester")
        Utils.ReplaceString(Value, "Palle Ibsen", "Gerri Bandring")
        Utils.ReplaceString(Value, "Paolo Accorti", "Rita Johnson")
        Utils.ReplaceString(Value, "Pascale Cartrain", "Dwayne Marshall")
        Utils.ReplaceString(Value, "Patricia McKenna", "Bill Walker")
        Utils.ReplaceString(Value, "Patricio Simpson", "Ricky Modesto")
        Utils.ReplaceString(Value, "Paul Henriot", "Robert Tanner")
        Utils.ReplaceString(Value, "Paula Parente", "Laura Jennings")
        Utils.ReplaceString(Value, "Paula Wilson", "Harry York")
        Utils.ReplaceString(Value, "Pedro Afonso", "Peter Milton")
        Utils.ReplaceString(Value, "Peter Franken", "John Franks")
        Utils.ReplaceString(Value, "Peter Wilson", "Wilson Nester")
        Utils.ReplaceString(Value, "Petra Winkler", "Josh Harmon")
        Utils.ReplaceString(Value, "Philip Cramer", "Susan Pritchard")
        Utils.ReplaceString(Value, "Pirkko Koskitalo", "Brenda Waters")
        Utils.ReplaceString(Value, "Regina Murphy", "Helen Mackay")
        Utils.ReplaceString(Value, "Renate Messner", "Sylvie Gambaro")
        Utils.ReplaceString(Value, "Rene Phillips", "Ed Walbert")
        Utils.ReplaceString(Value, "Rita Müller", "Teresa Manners")
        Utils.ReplaceString(Value, "Robb Merchant", "Mitch Sanders")
        Utils.ReplaceString(Value, "Roland Mendel", "Ron Laplante")
        Utils.ReplaceString(Value, "Sergio Gutiérrez", "Paulo Dimatto")
        Utils.ReplaceString(Value, "Shelley Burke", "Janine Taylor")
        Utils.ReplaceString(Value, "Simon Crowther", "Ginny Greenfield")
        Utils.ReplaceString(Value, "Sven Ottlieb", "Melody Mander")
        Utils.ReplaceString(Value, "Sven Petersen", "Peter Wooler")
        Utils.ReplaceString(Value, "Thomas Hardy", "Tom Ratchet")
        Utils.ReplaceString(Value, "Victoria Ashworth", "Missy Harper")
        Utils.ReplaceString(Value, "Wendy Mackenzie", "Vanna Michaels")
        Utils.ReplaceString(Value, "Yang Wang", "Daisy Feldman")
        Utils.ReplaceString(Value, "Yoshi Latimer", "Frances Hyde")
        Utils.ReplaceString(Value, "Yoshi Nagase", "Melanie Stephens")
        Utils.ReplaceString(Value, "Yoshi Tannamuri", "Evelyn Pardoner")
        Utils.ReplaceString(Value, "Yvonne Moncada", "Wanda Washington")
        Utils.ReplaceString(Value, "Zbyszek Piestrzeniewicz", "Herbert Nelligan")
        Utils.ReplaceString(Value, "Maria Anders", "Fred Richards")

    End Sub

    ''' <summary>
    ''' Each street line maps to one fictional street. Several targets, such as "57 Fox Run Road"
    ''' for "Obere Str. 57", are the same streets used in the payee blocks of ApplyChequeReplace, so
    ''' cheque addresses match the address records.
    ''' </summary>
    Private Sub ApplyAddressesReplace(ByRef Value As String)
        ' Streets are replaced one line at a time. This map runs on Addr1 after the whole-field
        ' suite entries, and on SoldTo and ShipTo blocks before the city, area and zip maps.
        Utils.ReplaceString(Value, "1 rue Alsace-Lorraine", "119 Massagua Road")
        Utils.ReplaceString(Value, "12 Orchestra Terrace", "142 Turtle Terrace")
        Utils.ReplaceString(Value, "12, rue des Bouchers", "731 Furnall Drive")
        Utils.ReplaceString(Value, "120 Hanover Sq.", "64 Palm Drive")
        Utils.ReplaceString(Value, "130 MADISON AVENUE", "43 Industrial Road")
        Utils.ReplaceString(Value, "14 Garrett Hill", "325 14th Ave. W.")
        Utils.ReplaceString(Value, "148 rue Chasseur", "384 41st Ave.")
        Utils.ReplaceString(Value, "170 Prince Edward Parade", "25 Pinnacle Crescent")
        Utils.ReplaceString(Value, "184, chaussée de Tournai", "99 Fortunes Way")
        Utils.ReplaceString(Value, "187 Suffolk Ln.", "932 Plum Tree St.")
        Utils.ReplaceString(Value, "1900 Oak St.", "230 Maple St.")
        Utils.ReplaceString(Value, "2, rue du Commerce", "12 Osprey Road")
        Utils.ReplaceString(Value, "203, Rue des Francs-Bourgeois", "48 Seaside Plaza.")
        Utils.ReplaceString(Value, "22, rue H. Voiron", "75 Adante Road")
        Utils.ReplaceString(Value, "23 Tsawassen Blvd.", "93 Taggahachi Road")
        Utils.ReplaceString(Value, "24, place Kléber", "3841 Industrial St.")
        Utils.ReplaceString(Value, "25, rue Lauriston", "114 Harrison Ave.")
        Utils.ReplaceString(Value, "265, boulevard Charonne", "342 Chrysler Road")
        Utils.ReplaceString(Value, "2732 Baker Blvd.", "437 Evergreen Drive")
        Utils.ReplaceString(Value, "2743 Bering St.", "66 Sunset Drive")
        Utils.ReplaceString(Value, "2817 Milton Dr.", "1231 Dorchester Ave.")
        Utils.ReplaceString(Value, "29 King's Way", "86 Wagner Place")
        Utils.ReplaceString(Value, "2960 Rue St. Laurent", "900 Bay Road")
        Utils.ReplaceString(Value, "305 - 14th Ave. S.", "184 12th Ave. N.")
        Utils.ReplaceString(Value, "3110 St-Paul Est", "354 Commercial Drive")
        Utils.ReplaceString(Value, "3400 - 8th Avenue", "243 12th Ave.")
        Utils.ReplaceString(Value, "35 King George", "635 Mandelay Road")
        Utils.ReplaceString(Value, "4110 Old Redmond Rd.", "97 Redhawk Lane")
        Utils.ReplaceString(Value, "43 rue St. Laurent", "43 Santa Anita Blvd.")
        Utils.ReplaceString(Value, "471 Serangoon Loop, Suite #402", "831 Riverview Plaza")
        Utils.ReplaceString(Value, "4726 - 11th Ave. N.E.", "438 Edgeworth Drive")
        Utils.ReplaceString(Value, "49 Gilbert St.", "83 Manfred Blvd.")
        Utils.ReplaceString(Value, "507 - 20th Ave. E.", "24 Carriage Crescent")
        Utils.ReplaceString(Value, "54, rue Royale", "923 Parkway Lane")
        Utils.ReplaceString(Value, "55 Grizzly Peak Rd.", "437 Madison Road")
        Utils.ReplaceString(Value, "5700, E 8 MILE RD", "1185 Langley Ave.")
        Utils.ReplaceString(Value, "59 rue de l'Abbaye", "83 Laurel Drive")
        Utils.ReplaceString(Value, "5ª Ave. Los Palos Grandes", "42 Billings Ave.")
        Utils.ReplaceString(Value, "67, avenue de l'Europe", "485 Peony Drive")
        Utils.ReplaceString(Value, "67, rue des Cinquante Otages", "362 Jefferson Way")
        Utils.ReplaceString(Value, "7 Houndstooth Rd.", "5 Mulgrove Lane")
        Utils.ReplaceString(Value, "707 Oxford Rd.", "384 Standish Drive")
        Utils.ReplaceString(Value, "722 DaVinci Blvd.", "23 Havershank Blvd.")
        Utils.ReplaceString(Value, "722 Moss Bay Blvd.", "183C Henderson Road")
        Utils.ReplaceString(Value, "74 Rose St.", "394 Industrial Blvd.")
        Utils.ReplaceString(Value, "8 Johnstown Road", "46 Mulligan Way")
        Utils.ReplaceString(Value, "87 Polk St.", "22 Presley Road")
        Utils.ReplaceString(Value, "89 Chiaroscuro Rd.", "83 Michigan Road")
        ' This entry maps the street to itself, so a field holding only this street reports no
        ' change unless another map on the same path alters it.
        Utils.ReplaceString(Value, "89 Jefferson Way", "89 Jefferson Way")
        Utils.ReplaceString(Value, "9-8 Sekimai", "834 Broomfield Blvd.")
        Utils.ReplaceString(Value, "90 Wadhurst Rd.", "74 Parson Drive")
        Utils.ReplaceString(Value, "908 W. Capital Way", "420 Violetta Road")
        Utils.ReplaceString(Value, "92 Setsuko", "938 Broward Road")
        Utils.ReplaceString(Value, "Adenauerallee 900", "95 Ellwood Road")
        Utils.ReplaceString(Value, "Alameda dos Canàrios, 891", "43 Harvard Lane")
        Utils.ReplaceString(Value, "Av. Brasil, 442", "88 Cardinal Lane")
        Utils.ReplaceString(Value, "Av. Copacabana, 267", "871 Commercial Ave.")
        Utils.ReplaceString(Value, "Av. Inês de Castro, 414", "951 Boardwalk Drive")
        Utils.ReplaceString(Value, "Av. das Americanas 12.890", "938 Mount Kaplo St.")
        Utils.ReplaceString(Value, "Av. del Libertador 900", "283 Sunset Lane")
        Utils.ReplaceString(Value, "Av. dos Lusíadas, 23", "93 Wanderers Way")
        Utils.ReplaceString(Value, "Avda. Azteca 123", "476 Standish Blvd.")
        Utils.ReplaceString(Value, "Avda. de la Constitución 2222", "82 Peachtree St.")
        Utils.ReplaceString(Value, "Ave. 5 de Mayo Porlamar", "44 Brigham Drive")
        Utils.ReplaceString(Value, "Bat. B", "453 Michigan St.")
        ' This key has two spaces before the number. It must match the stored text exactly, so a
        ' value stored with a single space is left unchanged.
        Utils.ReplaceString(Value, "Berguvsvägen  8", "95 Dragoons Road")
        Utils.ReplaceString(Value, "Berkeley Gardens", "83 Pickard St.")
        Utils.ReplaceString(Value, "Berliner Platz 43", "53C Muldor Road")
        Utils.ReplaceString(Value, "Bogenallee 51", "487 Durango Line")
        Utils.ReplaceString(Value, "Boulevard Tirou, 255", "43 Marine Blvd.")
        Utils.ReplaceString(Value, "Brovallavägen 231", "938 Industrial Blvd.")
        Utils.ReplaceString(Value, "C/ Araquil, 67", "39 Mississippi Way")
        Utils.ReplaceString(Value, "C/ Moralzarzal, 86", "41 Rockford Road")
        Utils.ReplaceString(Value, "C/ Romero, 33", "454 Market St.")
        Utils.ReplaceString(Value, "Calle Dr. Jorge Cash 321", "44 Mountain Ridge Drive")
        Utils.ReplaceString(Value, "Calle del Rosal 4", "98 Industrial Blvd.")
        Utils.ReplaceString(Value, "Carrera 22 con Ave. Carlos Soublette #8-35", "2 Sophia St.")
        ' This key ends with three trailing spaces, which are part of the search text. A stored
        ' value with those spaces trimmed does not match it.
        Utils.ReplaceString(Value, "Carrera 52 con Ave. Bolívar #65-98 Llano Largo   ", "211 Fortuna St.")
        Utils.ReplaceString(Value, "Cerrito 333", "27 Harper Road")
        Utils.ReplaceString(Value, "City Center Plaza", "34 Blackthorn Place")
        Utils.ReplaceString(Value, "Coventry House", "44 Willow Hill")
        Utils.ReplaceString(Value, "Edgeham Hollow", "98 Lincoln Drive")
        Utils.ReplaceString(Value, "Erling Skakkes gate 78", "84 Concordia Drive")
        Utils.ReplaceString(Value, "Estrada da saúde n. 58", "157 Parsons Peak")
        Utils.ReplaceString(Value, "Fauntleroy Circus", "580 Industry Drive")
        Utils.ReplaceString(Value, "Forsterstr. 57", "16 Morgan St.")
        Utils.ReplaceString(Value, "Frahmredder 112a", "77 Manchester Way")
        Utils.ReplaceString(Value, "Garden House", "46 Glade Road")
        Utils.ReplaceString(Value, "Geislweg 14", "532 Swan Lane")
        Utils.ReplaceString(Value, "Gran Vía, 1", "77 Main Street W.")
        Utils.ReplaceString(Value, "Grenzacherweg 237", "62 Elvis Drive")
        Utils.ReplaceString(Value, "Hatlevegen 5", "38 Mulligan Drive")
        Utils.ReplaceString(Value, "Hauptstr. 29", "43 Main St.")
        Utils.ReplaceString(Value, "Heerstr. 22", "84 Plover Road")
        Utils.ReplaceString(Value, "Ing. Gustavo Moncada 8585", "368 Greenspan Ave.")
        Utils.ReplaceString(Value, "Jardim das rosas n. 32", "83 Oak Ave.")
        Utils.ReplaceString(Value, "Kaloadagatan 13", "938 Haven Road")
        Utils.ReplaceString(Value, "Keskuskatu 45", "25 Hathaway Drive")
        Utils.ReplaceString(Value, "Kirchgasse 6", "99 Horsehead Lane")
        Utils.ReplaceString(Value, "Luisenstr. 48", "81 Magnolia Circle")
        Utils.ReplaceString(Value, "Lyngbysild", "80 Ironside Drive")
        Utils.ReplaceString(Value, "Magazinweg 7", "18 Morningside Place")
        Utils.ReplaceString(Value, "Mataderos  2312", "423 Merengue Drive")
        Utils.ReplaceString(Value, "Maubelstr. 90", "85 Marblethorpe Crescent")
        Utils.ReplaceString(Value, "Mehrheimerstr. 369", "362 Everglades Crescent")
        Utils.ReplaceString(Value, "Obere Str. 57", "57 Fox Run Road")
        Utils.ReplaceString(Value, "Order Processing Dept.", "2114 Dewar Road")
        Utils.ReplaceString(Value, "P.O. Box 555", "878 Industrial Way")
        Utils.ReplaceString(Value, "P.O. Box 78934", "598 Lone Star Road")
        Utils.ReplaceString(Value, "Rambla de Cataluña, 23", "704 Wellspring Lane")
        Utils.ReplaceString(Value, "Rua Orós, 92", "172 34th Ave.")
        Utils.ReplaceString(Value, "Rua da Panificadora, 12", "97 Branigan Drive")
        Utils.ReplaceString(Value, "Rua do Mercado, 12", "45 Factory Road")
        Utils.ReplaceString(Value, "Rua do Paço, 67", "34 Burlington Ave.")
        Utils.ReplaceString(Value, "Rue Joseph-Bens 532", "532 Old Mill Road")
        Utils.ReplaceString(Value, "Sierras de Granada 9993", "1191 Makepeace Way")
        Utils.ReplaceString(Value, "Smagsløget 45", "956 4th Ave.")
        Utils.ReplaceString(Value, "South House", "3294 Industrial Blvd.")
        Utils.ReplaceString(Value, "Strada Provinciale 124", "28 Waterside Ave.")
        Utils.ReplaceString(Value, "Taucherstraße 10", "654 Mountainview Road")
        Utils.ReplaceString(Value, "Tiergartenstraße 5", "857 Merlin Drive")
        Utils.ReplaceString(Value, "Torikatu 38", "788 Crystal Drive")
        Utils.ReplaceString(Value, "Valtakatu 12", "77 Johnson Drive")
        Utils.ReplaceString(Value, "Verkoop", "933 Plannerly St.")
        Utils.ReplaceString(Value, "Via Ludovico il Moro 22", "85 Mayfair Crescent")
        Utils.ReplaceString(Value, "Via Monte Bianco 34", "41 Melody Drive")
        Utils.ReplaceString(Value, "Via dei Gelsomini, 153", "54 Muldoon Drive")
        Utils.ReplaceString(Value, "Viale Dante, 75", "56 Morgan Lane")
        Utils.ReplaceString(Value, "Vinbæltet 34", "87 Wells road")
        Utils.ReplaceString(Value, "Walserweg 21", "48 Springwater Lane")
        Utils.ReplaceString(Value, "ul. Filtrowa 68", "683 Harley St.")
        Utils.ReplaceString(Value, "Åkergatan 24", "493 Markers Way")
    End Sub

    Private Sub ApplyNotesReplace(ByRef Value As String)
        ' rsmStartWith finds a note by its opening sentence, so the rest of the stored note does
        ' not have to match the search text.
        Utils.ReplaceString(Value, "Education includes a BA in psychology from Colorado", "Education: BA in Marketing from Michigan State University in 1984.  Salary adjustment on 2004-05-27 16:01:51 by ADMIN.", ReplaceSearchMode.rsmStartWith)
        Utils.ReplaceString(Value, "Andrew received his BTS commercial in 1974", "Fluent in Spanish. He joined the company as a stockroom worker, was promoted to sales on 2005-09-14.", ReplaceSearchMode.rsmStartWith)
        Utils.ReplaceString(Value, "Janet has a BS degree in chemistry from Boston College", "Excellent phone skills and highly organized. Sales and phone-order clerk.", ReplaceSearchMode.rsmStartWith)
        Utils.ReplaceString(Value, "Margaret holds a BA in English literature from Concordia College", "Senior salesperson.  Salary adjustment on 2005-03-17 13:16:22 by ADMIN.  Salary adjustment on 2006-03-24 09:13:15 by ADMIN.", ReplaceSearchMode.rsmStartWith)
        Utils.ReplaceString(Value, "Steven Buchanan graduated from St. Andrews University", "Stockroom manager.", ReplaceSearchMode.rsmStartWith)
        Utils.ReplaceString(Value, "Michael is a graduate of Sussex University", "Buyer. Trilingual: English, Spanish, Japanese", ReplaceSearchMode.rsmStartWith)
        Utils.ReplaceString(Value, "Robert King served in the Peace Corps", "Salesperson", ReplaceSearchMode.rsmStartWith)
        Utils.ReplaceString(Value, "Laura received a BA in psychology from the University of Washington", "Stockroom clerk", ReplaceSearchMode.rsmStartWith)
        Utils.ReplaceString(Value, "Anne has a BA degree in English from St. Lawrence College", "Salesperson. Salary adjustment on 2005-11-12 15:22:45 by ADMIN.", ReplaceSearchMode.rsmStartWith)

    End Sub

    ''' <summary>
    ''' "Produit" is turned into "Product" before the other category entries run.
    ''' </summary>
    Private Sub ApplyCategoriesReplace(ByRef Value As String)

        ' Because Produit runs first, a French category name that contains it is already in
        ' English before the other entries search the value.
        Utils.ReplaceString(Value, "Produit", "Product")
        Utils.ReplaceString(Value, "Beverages", "Bathroom")
        Utils.ReplaceString(Value, "Condiments", "Construction")
        Utils.ReplaceString(Value, "Confections", "Hand Tools")
        Utils.ReplaceString(Value, "Dairy Products", "Hardware")
        Utils.ReplaceString(Value, "Grains/Cereals", "Painting")
        Utils.ReplaceString(Value, "Meat/Poultry", "Plumbing")
        Utils.ReplaceString(Value, "Produce", "Power Tools")
        Utils.ReplaceString(Value, "Seafood", "Yard")
        ' This entry maps Product to itself. Produce, two lines above, is a different word, so
        ' that earlier entry does not touch Product, and this line leaves it unchanged.
        Utils.ReplaceString(Value, "Product", "Product")
        Utils.ReplaceString(Value, "Soft drinks, coffees, teas, beers, and ales", "tubs, showers, commode, tiles, grout")
        ' This search text is 50 characters long and stops mid-word at "and se". It must equal the
        ' stored text exactly as stored.
        Utils.ReplaceString(Value, "Sweet and savory sauces, relishes, spreads, and se", "planks, plywood, drywall, paneling, cement")
        Utils.ReplaceString(Value, "Desserts, candies, and sweet breads", "screwdrivers, wrenchs, pliers, etc.")
        Utils.ReplaceString(Value, "Cheeses", "screws, nails, hinges, fasteners")
        Utils.ReplaceString(Value, "Breads, crackers, pasta, and cereal", "paint, brushes, rollers, trays")
        Utils.ReplaceString(Value, "Prepared meats", "pipes, fittings, drains, flux,")
        Utils.ReplaceString(Value, "Dried fruit and bean curd", "drills, saws, sanders, etc.")
        Utils.ReplaceString(Value, "Seaweed and fish", "fences, railings, decks")

    End Sub

    ''' <summary>
    ''' Supplier names come first, then the tax-agency names, then their short IDs "RECEVEUR" and
    ''' "REVENU". "Lyngbysild" is also an address key in ApplyAddressesReplace, where it becomes "80
    ''' Ironside Drive"; which result a value gets depends on the map its field uses.
    ''' </summary>
    Private Sub ApplySuppliersReplace(ByRef Value As String)

        ' Supplier entries run in this order on SuppId, Name, PayTo, audit text and ledger detail
        ' alike, so the same supplier name gets the same target wherever it appears.
        Utils.ReplaceString(Value, "Exotic Liquids", "Northern Pine")
        Utils.ReplaceString(Value, "New Orleans Cajun Delights", "Handy Tool and Die")
        Utils.ReplaceString(Value, "Grandma Kelly's Homestead", "Peerless Porcelain")
        Utils.ReplaceString(Value, "Tokyo Traders", "Harlan Hardware")
        Utils.ReplaceString(Value, "Cooperativa de Quesos 'Las Cabras'", "Heritage Fixtures")
        Utils.ReplaceString(Value, "Mayumi's", "Excellent Electrics")
        Utils.ReplaceString(Value, "Pavlova, Ltd.", "Plumbing Distributors")
        Utils.ReplaceString(Value, "Specialty Biscuits, Ltd.", "Power Tool Depot")
        Utils.ReplaceString(Value, "PB Knäckebröd AB", "Topnotch Tools")
        Utils.ReplaceString(Value, "Refrescos Americanas LTDA", "EKM Supplies")
        Utils.ReplaceString(Value, "Heli Süßwaren GmbH & Co. KG", "Jackson Plumbing")
        Utils.ReplaceString(Value, "Plutzer Lebensmittelgroßmärkte AG", "The Light Depot")
        Utils.ReplaceString(Value, "Nord-Ost-Fisch Handelsgesellschaft mbH", "A&L Flooring")
        Utils.ReplaceString(Value, "Formaggi Fortini s.r.l.", "The Tool Chest")
        Utils.ReplaceString(Value, "Norske Meierier", "Manchester Tools")
        Utils.ReplaceString(Value, "Bigfoot Breweries", "The Pipe Connection")
        Utils.ReplaceString(Value, "Svensk Sjöföda AB", "Fine Fasteners")
        Utils.ReplaceString(Value, "Aux joyeux ecclésiastiques", "Tokondi Tools")
        Utils.ReplaceString(Value, "New England Seafood Cannery", "Superior Flooring")
        Utils.ReplaceString(Value, "Leka Trading", "R&L Suppliers")
        Utils.ReplaceString(Value, "Lyngbysild", "Steel Works")
        Utils.ReplaceString(Value, "Zaanse Snoepfabriek", "Stickrite Glues")
        Utils.ReplaceString(Value, "Karkki Oy", "Michaelson Machinery")
        Utils.ReplaceString(Value, "G'day, Mate", "Fancy Fixtures")
        Utils.ReplaceString(Value, "Ma Maison", "WaterWorks")
        Utils.ReplaceString(Value, "Pasta Buttini s.r.l.", "Henderson Holdings")
        Utils.ReplaceString(Value, "Escargots Nouveaux", "Mandeville Motorized")
        Utils.ReplaceString(Value, "Gai pâturage", "The Sticking Point")
        Utils.ReplaceString(Value, "Forêts d'érables", "Manfred's Electric")
        ' The two agency names are replaced before their uppercase IDs. By the time the ID entries
        ' run, those names are already in English, so the ID entries cannot alter them, whatever
        ' case rules the match follows.
        Utils.ReplaceString(Value, "Receveur général", "Federal Tax Man")
        Utils.ReplaceString(Value, "Ministère du Revenu", "State Tax Man")
        Utils.ReplaceString(Value, "RECEVEUR", "FEDTX")
        Utils.ReplaceString(Value, "REVENU", "STATX")


    End Sub

    ''' <summary>
    ''' Company names are mapped first, then the five-letter customer IDs. Several customers map to
    ''' person names that ApplyContactsReplace also produces, so a company and its contact can end
    ''' up with the same name.
    ''' </summary>
    Private Sub ApplyCustomersReplace(ByRef Value As String)
        ' Company names run before IDs. Several targets are person-style names. On PayTo, audit
        ' text and ledger detail the employee map runs right after this one, so such a target is
        ' then also searched by the employee map.
        Utils.ReplaceString(Value, "Alfreds Futterkiste", "Fred Richards Renovations")
        Utils.ReplaceString(Value, "Ana Trujillo Emparedados y helados", "Ann Davidson")
        Utils.ReplaceString(Value, "Antonio Moreno Taquería", "Plumb Practical")
        Utils.ReplaceString(Value, "Around the Horn", "Built Best")
        Utils.ReplaceString(Value, "Berglunds snabbköp", "Cousins Co.")
        Utils.ReplaceString(Value, "Blauer See Delikatessen", "B & R Renovations")
        Utils.ReplaceString(Value, "Blondel père et fils", "Plumbing Specialists")
        Utils.ReplaceString(Value, "Bólido Comidas preparadas", "Hallaway Corp.")
        Utils.ReplaceString(Value, "Bon app'", "Duck and Drain")
        Utils.ReplaceString(Value, "Bottom-Dollar Markets", "Builders Bard")
        Utils.ReplaceString(Value, "B's Beverages", "Modern Electricals")
        Utils.ReplaceString(Value, "Cactus Comidas para llevar", "Cactus Construction")
        Utils.ReplaceString(Value, "Centro comercial Moctezuma", "Build-It Co.")
        Utils.ReplaceString(Value, "Chop-suey Chinese", "Fieldman Hardware")
        Utils.ReplaceString(Value, "Comércio Mineiro", "Handy Homes")
        Utils.ReplaceString(Value, "Consolidated Holdings", "Corey Contracting")
        Utils.ReplaceString(Value, "Drachenblut Delikatessen", "Mander Machines")
        Utils.ReplaceString(Value, "Du monde entier", "Paulson Builders")
        Utils.ReplaceString(Value, "Eastern Connection", "Build South")
        Utils.ReplaceString(Value, "Ernst Handel", "Homestead Contractors")
        Utils.ReplaceString(Value, "Familia Arquibaldo", "Fine Homes Co.")
        Utils.ReplaceString(Value, "FISSA Fabrica Inter. Salchichas S.A.", "Martin Allen")
        Utils.ReplaceString(Value, "Folies gourmandes", "Mr. Plumbing")
        Utils.ReplaceString(Value, "Folk och fä HB", "Harold's Helpers")
        Utils.ReplaceString(Value, "Frankenversand", "John Franks")
        Utils.ReplaceString(Value, "France restauration", "Marta Johansson")
        Utils.ReplaceString(Value, "Franchi S.p.A.", "Johnson's Home and Deco")
        Utils.ReplaceString(Value, "Furia Bacalhau e Frutos do Mar", "Harvey Bellamy")
        Utils.ReplaceString(Value, "Galería del gastrónomo", "Yolanda Bridgewood")
        Utils.ReplaceString(Value, "Godos Cocina Típica", "Elena Fredericks")
        Utils.ReplaceString(Value, "Gourmet Lanchonetes", "Janet Wilding")
        Utils.ReplaceString(Value, "Great Lakes Food Market", "Big Ed's Builders")
        Utils.ReplaceString(Value, "GROSELLA-Restaurante", "Cole Construction")
        Utils.ReplaceString(Value, "Hanari Carnes", "Matt Older")
        Utils.ReplaceString(Value, "HILARIÓN-Abastos", "Rosalie Guerdon")
        Utils.ReplaceString(Value, "Hungry Coyote Import Store", "Frances Hyde")
        Utils.ReplaceString(Value, "Hungry Owl All-Night Grocers", "Bill Walker")
        Utils.ReplaceString(Value, "Island Trading", "Marielle Prudence")
        Utils.ReplaceString(Value, "Königlich Essen", "Susan Pritchard")
        Utils.ReplaceString(Value, "La corne d'abondance", "Zeke Lakeland")
        Utils.ReplaceString(Value, "La maison d'Asie", "Bild Rite")
        Utils.ReplaceString(Value, "Laughing Bacchus Wine Cellars", "Home Bilt")
        Utils.ReplaceString(Value, "Lazy K Kountry Store", "Chilton's Contracting")
        Utils.ReplaceString(Value, "Lehmanns Marktstand", "Bennett Baths")
        Utils.ReplaceString(Value, "Let's Stop N Shop", "Home and Hearth")
        Utils.ReplaceString(Value, "LILA-Supermercado", "GetGo Builders")
        Utils.ReplaceString(Value, "LINO-Delicateses", "Marietta Marvels")
        Utils.ReplaceString(Value, "Lonesome Pine Restaurant", "Bath and Kitchen")
        Utils.ReplaceString(Value, "Magazzini Alimentari Riuniti", "Bernard Walker")
        Utils.ReplaceString(Value, "Maison Dewey", "Hank Deward")
        Utils.ReplaceString(Value, "Mère Paillarde", "Nancy Palmer")
        Utils.ReplaceString(Value, "Morgenstern Gesundkost", "Jessup Interior Decorating")
        Utils.ReplaceString(Value, "North/South", "Houses by Masterson")
        Utils.ReplaceString(Value, "Océano Atlántico Ltda.", "Wanda Washington")
        Utils.ReplaceString(Value, "Old World Delicatessen", "Walbert's Contractors")
        Utils.ReplaceString(Value, "Ottilies Käseladen", "Henry Madison")
        Utils.ReplaceString(Value, "Paris spécialités", "Ezekiel Purdee")
        Utils.ReplaceString(Value, "Pericles Comidas clásicas", "Herbert Stone")
        Utils.ReplaceString(Value, "Piccolo und mehr", "Georgia DiAngelo")
        Utils.ReplaceString(Value, "Princesa Isabel Vinhos", "Bella Caruso")
        Utils.ReplaceString(Value, "Que Delícia", "Vernon Torrence")
        Utils.ReplaceString(Value, "Queen Cozinha", "Carrie Donovan")
        Utils.ReplaceString(Value, "QUICK-Stop", "Erica Frenier")
        Utils.ReplaceString(Value, "Rancho grande", "Elegant Interiors")
        Utils.ReplaceString(Value, "Rattlesnake Canyon Grocery", "Harry York")
        Utils.ReplaceString(Value, "Reggiani Caseifici", "Joe's Plumbing")
        Utils.ReplaceString(Value, "Ricardo Adocicados", "Georgia Best Renovations")
        Utils.ReplaceString(Value, "Richter Supermarkt", "Hamel's Hardware")
        Utils.ReplaceString(Value, "Romero y tomillo", "Piper Plumbing")
        Utils.ReplaceString(Value, "Santé Gourmet", "Bath Beautiful")
        Utils.ReplaceString(Value, "Save-a-lot Markets", "Electrical Solutions")
        Utils.ReplaceString(Value, "Seven Seas Imports", "Southern Comfortable")
        Utils.ReplaceString(Value, "Simons bistro", "Sminders Inc.")
        Utils.ReplaceString(Value, "Spécialités du monde", "Board and Brick")
        Utils.ReplaceString(Value, "Split Rail Beer & Ale", "R&G Construction")
        Utils.ReplaceString(Value, "Suprêmes délices", "Master Marina")
        Utils.ReplaceString(Value, "The Big Cheese", "Plug and Play")
        Utils.ReplaceString(Value, "The Cracker Box", "Fixit Shop")
        Utils.ReplaceString(Value, "Toms Spezialitäten", "Manny Rosa")
        Utils.ReplaceString(Value, "Tortuga Restaurante", "Country Contractors")
        Utils.ReplaceString(Value, "Tradição Hipermercados", "Maria Powter")
        Utils.ReplaceString(Value, "Trail's Head Gourmet Provisioners", "Riker Renovations")
        Utils.ReplaceString(Value, "Vaffeljernet", "Home Renovations")
        Utils.ReplaceString(Value, "Victuailles en stock", "Jerry Sanders")
        Utils.ReplaceString(Value, "Vins et alcools Chevalier", "RenovaFun")
        Utils.ReplaceString(Value, "Die Wandernde Kuh", "Power Providers")
        Utils.ReplaceString(Value, "Wartian Herkku", "Brenda Waters")
        Utils.ReplaceString(Value, "Wellington Importadora", "House Helpers")
        Utils.ReplaceString(Value, "White Clover Markets", "Dodd's Plumbing Services")
        Utils.ReplaceString(Value, "Wilman Kala", "Heart of the Home")
        Utils.ReplaceString(Value, "Wolski  Zajazd", "Montgomery Contractors")
        Utils.ReplaceString(Value, "Client comptoir", "Counter customer")

        ' Customer IDs each map to one new ID.
        Utils.ReplaceString(Value, "ALFKI", "FRICH")
        Utils.ReplaceString(Value, "ANATR", "ADAVI")
        Utils.ReplaceString(Value, "ANTON", "PPRAC")
        Utils.ReplaceString(Value, "AROUT", "BESTB")
        Utils.ReplaceString(Value, "BERGS", "COUCO")
        Utils.ReplaceString(Value, "BLAUS", "BANDR")
        Utils.ReplaceString(Value, "BLONP", "PLSPE")
        Utils.ReplaceString(Value, "BOLID", "HALLA")
        Utils.ReplaceString(Value, "BONAP", "DUCKD")
        Utils.ReplaceString(Value, "BOTTM", "BBARN")
        Utils.ReplaceString(Value, "BSBEV", "MODEL")
        Utils.ReplaceString(Value, "CACTU", "CACTC")
        Utils.ReplaceString(Value, "CENTC", "BUILD")
        Utils.ReplaceString(Value, "CHOPS", "FIELD")
        Utils.ReplaceString(Value, "COMMI", "HANDY")
        Utils.ReplaceString(Value, "CONSH", "COREY")
        Utils.ReplaceString(Value, "DRACD", "MANDM")
        Utils.ReplaceString(Value, "DUMON", "DUMON")
        Utils.ReplaceString(Value, "EASTC", "BLDSO")
        Utils.ReplaceString(Value, "ERNSH", "HOMES")
        Utils.ReplaceString(Value, "FAMIA", "FINEH")
        Utils.ReplaceString(Value, "FISSA", "MALLE")
        Utils.ReplaceString(Value, "FOLIG", "MRPLU")
        Utils.ReplaceString(Value, "FOLKO", "HAROL")
        Utils.ReplaceString(Value, "FRANK", "JFRAN")
        Utils.ReplaceString(Value, "FRANR", "MJOHA")
        Utils.ReplaceString(Value, "FRANS", "JOHNS")
        Utils.ReplaceString(Value, "FURIB", "HBELL")
        Utils.ReplaceString(Value, "GALED", "YBRID")
        Utils.ReplaceString(Value, "GODOS", "EFRED")
        Utils.ReplaceString(Value, "GOURL", "JWILD")
        Utils.ReplaceString(Value, "GREAL", "BIGED")
        Utils.ReplaceString(Value, "GROSR", "COLEC")
        Utils.ReplaceString(Value, "HANAR", "MOLDE")
        Utils.ReplaceString(Value, "HILAA", "RGUER")
        Utils.ReplaceString(Value, "HUNGC", "FHYDE")
        Utils.ReplaceString(Value, "HUNGO", "BIWAL")
        Utils.ReplaceString(Value, "ISLAT", "MPRUD")
        Utils.ReplaceString(Value, "KOENE", "SPRIT")
        Utils.ReplaceString(Value, "LACOR", "ZLAKE")
        Utils.ReplaceString(Value, "LAMAI", "BILDR")
        Utils.ReplaceString(Value, "LAUGB", "HOMEB")
        Utils.ReplaceString(Value, "LAZYK", "CHILT")
        Utils.ReplaceString(Value, "LEHMS", "BENNB")
        Utils.ReplaceString(Value, "LETSS", "HOMEH")
        Utils.ReplaceString(Value, "LILAS", "GETGO")
        Utils.ReplaceString(Value, "LINOD", "MARIM")
        Utils.ReplaceString(Value, "LONEP", "BATHK")
        Utils.ReplaceString(Value, "MAGAA", "BEWAL")
        Utils.ReplaceString(Value, "MAISD", "HDEWA")
        Utils.ReplaceString(Value, "MEREP", "NPALM")
        Utils.ReplaceString(Value, "MORGK", "JESID")
        Utils.ReplaceString(Value, "NORTS", "HBYMA")
        Utils.ReplaceString(Value, "OCEAN", "WWASH")
        Utils.ReplaceString(Value, "OLDWO", "WALBE")
        Utils.ReplaceString(Value, "OTTIK", "HMADI")
        Utils.ReplaceString(Value, "PARIS", "EPURD")
        Utils.ReplaceString(Value, "PERIC", "HSTON")
        Utils.ReplaceString(Value, "PICCO", "GDIAN")
        Utils.ReplaceString(Value, "PRINI", "BCARU")
        Utils.ReplaceString(Value, "QUEDE", "VTORR")
        Utils.ReplaceString(Value, "QUEEN", "CDONO")
        Utils.ReplaceString(Value, "QUICK", "EFREN")
        Utils.ReplaceString(Value, "RANCH", "ELEGI")
        Utils.ReplaceString(Value, "RATTC", "HYORK")
        Utils.ReplaceString(Value, "REGGC", "JPLUM")
        Utils.ReplaceString(Value, "RICAR", "GBEST")
        Utils.ReplaceString(Value, "RICSU", "HAMEL")
        Utils.ReplaceString(Value, "ROMEY", "PIPER")
        Utils.ReplaceString(Value, "SANTG", "BATHB")
        Utils.ReplaceString(Value, "SAVEA", "ELSOL")
        Utils.ReplaceString(Value, "SEVES", "SOCOM")
        Utils.ReplaceString(Value, "SIMOB", "SMIND")
        Utils.ReplaceString(Value, "SPECD", "BANDB")
        Utils.ReplaceString(Value, "SPLIR", "RGCON")
        Utils.ReplaceString(Value, "SUPRD", "MASMA")
        Utils.ReplaceString(Value, "THEBI", "PANDP")
        Utils.ReplaceString(Value, "THECR", "FIXIT")
        Utils.ReplaceString(Value, "TOMSP", "MROSA")
        Utils.ReplaceString(Value, "TORTU", "COCON")
        Utils.ReplaceString(Value, "TRADH", "MPOWT")
        Utils.ReplaceString(Value, "TRAIH", "RIKER")
        Utils.ReplaceString(Value, "VAFFE", "HOREN")
        Utils.ReplaceString(Value, "VICTE", "JSAND")
        Utils.ReplaceString(Value, "VINET", "RENOF")
        Utils.ReplaceString(Value, "WANDK", "POWER")
        Utils.ReplaceString(Value, "WARTH", "BWATE")
        Utils.ReplaceString(Value, "WELLI", "HHELP")
        Utils.ReplaceString(Value, "WHITC", "DODDP")
        Utils.ReplaceString(Value, "WILMK", "HHOME")
        Utils.ReplaceString(Value, "WOLZA", "MONTC")
    End Sub

    ''' <summary>
    ''' Surnames run first, then first names, then employee IDs; the ID "KINGR" runs before the
    ''' surname "King" it contains. The same map serves single-name fields such as FirstName and
    ''' LastName, and also free text such as PayTo, audit lines and ledger detail.
    ''' </summary>
    Private Sub ApplyEmployeesReplace(ByRef Value As String)

        ' Surnames run first. None of the surname targets contains a first-name key listed below,
        ' so a translated surname is not altered again by the first-name entries.
        Utils.ReplaceString(Value, "Davolio", "Davidson")
        Utils.ReplaceString(Value, "Fuller", "McKensie")
        Utils.ReplaceString(Value, "Leverling", "Palanski")
        Utils.ReplaceString(Value, "Peacock", "Turner")
        Utils.ReplaceString(Value, "Buchanan", "Delaney")
        Utils.ReplaceString(Value, "Suyama", "Lee")
        Utils.ReplaceString(Value, "KINGR", "RCARL")
        Utils.ReplaceString(Value, "King", "Carlisle")
        Utils.ReplaceString(Value, "Callahan", "Smith")
        Utils.ReplaceString(Value, "Dodsworth", "Rossini")
        Utils.ReplaceString(Value, "Nancy", "Linda")
        Utils.ReplaceString(Value, "Andrew", "Steven")
        Utils.ReplaceString(Value, "Margaret", "Peggy")
        ' Entries run in order, and each one sees the result of the ones before it. "Andrew"
        ' becomes "Steven" two lines above and then "Mark" here, so an original "Andrew" and an
        ' original "Steven" both end as "Mark". Swapping these two lines would change that
        ' outcome.
        Utils.ReplaceString(Value, "Steven", "Mark")
        Utils.ReplaceString(Value, "Michael", "David")
        Utils.ReplaceString(Value, "Robert", "Raymond")
        Utils.ReplaceString(Value, "Laura", "Sandra")
        Utils.ReplaceString(Value, "Anne", "Annemarie")
        Utils.ReplaceString(Value, "Janet", "Marianne")

        ' IDs run after all names. The ID KINGR is not in this block, because it had to run before
        ' the shorter key it contains.
        Utils.ReplaceString(Value, "DAVON", "LDAVI")
        Utils.ReplaceString(Value, "FULLA", "SMCKE")
        Utils.ReplaceString(Value, "LEVEJ", "MPALA")
        Utils.ReplaceString(Value, "PEACM", "PTURN")
        Utils.ReplaceString(Value, "BUCHS", "MDELA")
        Utils.ReplaceString(Value, "SUYAM", "DLEE")
        Utils.ReplaceString(Value, "CALLAL", "SSMIT")
        Utils.ReplaceString(Value, "DODSA", "AROSS")
    End Sub

    Private Sub ApplyWarehousesReplace(ByRef Value As String)
        ' The full warehouse name is replaced before the IDs below. Once replaced, the name no
        ' longer contains "KING" or "PLATSKY", so the ID entries cannot alter it.
        Utils.ReplaceString(Value, "KING AGENCY LTD", "Demo Warehouse One")
        Utils.ReplaceString(Value, "PLATSKY CO. INC.", "Demo Warehouse Two")

        ' An ID that is exactly the first short key becomes DEMOW1. The full names above have
        ' already been replaced by then, so these entries only reach text that still holds the
        ' bare keys.
        Utils.ReplaceString(Value, "KING", "DEMOW1")
        Utils.ReplaceString(Value, "PLATSKY", "DEMOW2")

    End Sub

    ''' <summary>
    ''' Items are mapped from the food names to hardware names. The French items and the labour
    ''' entries follow the English ones, and "Assemblage" is translated last.
    ''' </summary>
    Private Sub ApplyItemsReplace(ByRef Value As String)
        ' Items run in the order listed. The item map is reached from item tables, journal
        ' sources, audit text and ledger detail, so every one of those paths gets the same item
        ' targets.
        Utils.ReplaceString(Value, "Chai", "bath tub, acrylic")
        Utils.ReplaceString(Value, "Chang", "bath tub, porcelain")
        Utils.ReplaceString(Value, "Aniseed Syrup", "carpenter's level")
        Utils.ReplaceString(Value, "Chef Anton's Cajun Seasoning", "cement")
        Utils.ReplaceString(Value, "Chef Anton's Gumbo Mix", "chain saw")
        Utils.ReplaceString(Value, "Grandma's Boysenberry Spread", "commode")
        Utils.ReplaceString(Value, "Uncle Bob's Organic Dried Pears", "copper fitting, elbow")
        Utils.ReplaceString(Value, "Northwoods Cranberry Sauce", "copper fitting, T")
        Utils.ReplaceString(Value, "Mishi Kobe Niku", "copper pipe")
        Utils.ReplaceString(Value, "Ikura", "door handle, exterior with lock")
        Utils.ReplaceString(Value, "Queso Cabrales", "door handle, interior")
        Utils.ReplaceString(Value, "Queso Manchego La Pastora", "door, solid wood")
        Utils.ReplaceString(Value, "Konbu", "door, steel exterior")
        ' The longer tofu item is listed before the bare Tofu key. By the time Tofu is searched
        ' for, the longer name has already been replaced and keeps its own target.
        Utils.ReplaceString(Value, "Longlife Tofu", "shower stall, rectangular")
        Utils.ReplaceString(Value, "Tofu", "door, wood")
        Utils.ReplaceString(Value, "Genen Shouyu", "drawer pull")
        Utils.ReplaceString(Value, "Pavlova", "drill")
        Utils.ReplaceString(Value, "Alice Mutton", "drywall")
        Utils.ReplaceString(Value, "Carnarvon Tigers", "electrical box")
        Utils.ReplaceString(Value, "Teatime Chocolate Biscuits", "electrical cable")
        Utils.ReplaceString(Value, "Sir Rodney's Marmalade", "faucet set")
        Utils.ReplaceString(Value, "Sir Rodney's Scones", "fencing, PVC")
        Utils.ReplaceString(Value, "Gustaf's Knäckebröd", "fencing, wood")
        Utils.ReplaceString(Value, "Tunnbröd", "floor boards, oak")
        Utils.ReplaceString(Value, "Guaraná Fantástica", "flux")
        Utils.ReplaceString(Value, "NuNuCa Nuß-Nougat-Creme", "glue gun")
        Utils.ReplaceString(Value, "Gumbär Gummibärchen", "grout")
        Utils.ReplaceString(Value, "Schoggi Schokolade", "hammer")
        Utils.ReplaceString(Value, "Rössle Sauerkraut", "hinges")
        Utils.ReplaceString(Value, "Thüringer Rostbratwurst", "jigsaw")
        Utils.ReplaceString(Value, "Nord-Ost Matjeshering", "ladder, aluminum")
        Utils.ReplaceString(Value, "Gorgonzola Telino", "light bulbs")
        Utils.ReplaceString(Value, "Mascarpone Fabioli", "measuring tape")
        Utils.ReplaceString(Value, "Geitost", "molding, baseboard")
        Utils.ReplaceString(Value, "Sasquatch Ale", "molding, casing")
        Utils.ReplaceString(Value, "Steeleye Stout", "molding, crown")
        Utils.ReplaceString(Value, "Inlagd Sill", "molding, quarter round")
        Utils.ReplaceString(Value, "Gravad lax", "nail gun")
        ' A doubled quote inside a Visual Basic string literal stands for one quote character, so
        ' the stored target reads 3 followed by an inch mark.
        Utils.ReplaceString(Value, "Côte de Blaye", "nails, 3"" galvanized")
        Utils.ReplaceString(Value, "Chartreuse verte", "nails, finishing")
        Utils.ReplaceString(Value, "Boston Crab Meat", "nylon cord")
        Utils.ReplaceString(Value, "Jack's New England Clam Chowder", "paint roller")
        Utils.ReplaceString(Value, "Singaporean Hokkien Fried Mee", "paint tray")
        Utils.ReplaceString(Value, "Ipoh Coffee", "paint, enamel exterior")
        Utils.ReplaceString(Value, "Gula Malacca", "paint, latex interior")
        Utils.ReplaceString(Value, "Røgede sild", "paintbrush, acrylic")
        Utils.ReplaceString(Value, "Spegesild", "paintbrush, bristle")
        Utils.ReplaceString(Value, "Zaanse koeken", "paneling, acrylic")
        Utils.ReplaceString(Value, "Chocolade", "paneling, wood")
        Utils.ReplaceString(Value, "Maxilaku", "pine, 2x4")
        Utils.ReplaceString(Value, "Valkoinen suklaa", "pine, 4x6")
        Utils.ReplaceString(Value, "Manjimup Dried Apples", "planer, electric")
        Utils.ReplaceString(Value, "Filo Mix", "planer, hand")
        Utils.ReplaceString(Value, "Perth Pasties", "pliers")
        Utils.ReplaceString(Value, "Tourtière", "plywood, 1/2""")
        Utils.ReplaceString(Value, "Pâté chinois", "plywood, 3/4""")
        Utils.ReplaceString(Value, "Gnocchi di nonna Alice", "pressure washer")
        Utils.ReplaceString(Value, "Ravioli Angelo", "PVC fittings, drain and trap")
        Utils.ReplaceString(Value, "Escargots de Bourgogne", "PVC fittings, elbow")
        Utils.ReplaceString(Value, "Raclette Courdavault", "PVC fittings, T")
        Utils.ReplaceString(Value, "Camembert Pierrot", "PVC pipe")
        Utils.ReplaceString(Value, "Sirop d'érable", "railing, pine")
        Utils.ReplaceString(Value, "Tarte au sucre", "reciprocal saw")
        Utils.ReplaceString(Value, "Vegie-spread", "router")
        Utils.ReplaceString(Value, "Wimmers gute Semmelknödel", "router bit set")
        Utils.ReplaceString(Value, "Louisiana Fiery Hot Pepper Sauce", "sander")
        Utils.ReplaceString(Value, "Louisiana Hot Spiced Okra", "sandpaper")
        Utils.ReplaceString(Value, "Laughing Lumberjack Lager", "screwdriver bits")
        Utils.ReplaceString(Value, "Scottish Longbreads", "screwdriver set")
        Utils.ReplaceString(Value, "Gudbrandsdalsost", "screwdriver, electric")
        Utils.ReplaceString(Value, "Outback Lager", "screws, drywall")
        Utils.ReplaceString(Value, "Fløtemysost", "screws, wood 2""")
        Utils.ReplaceString(Value, "Mozzarella di Giovanni", "screws, wood 3""")
        Utils.ReplaceString(Value, "Röd Kaviar", "shower stall, corner")
        Utils.ReplaceString(Value, "Rhönbräu Klosterbier", "sink, acrylic")
        Utils.ReplaceString(Value, "Lakkalikööri", "sink, ceramic")
        Utils.ReplaceString(Value, "Original Frankfurter grüne Soße", "solder")
        ' The wine-kit keys run from the longest text to the shortest. The kit names that contain
        ' the shorter phrases are replaced before the bare phrase is searched for, so each gets
        ' its own target.
        Utils.ReplaceString(Value, "Kit Vin nouveau", "spotlight, halogen")
        Utils.ReplaceString(Value, "Coupe - vin nouveau(kit cadeau)", "wrench set")
        Utils.ReplaceString(Value, "Coupe - vin nouveau", "table saw")
        Utils.ReplaceString(Value, "Vin nouveau", "step stool")
        Utils.ReplaceString(Value, "Boîte d'expédition", "tile, floor")
        Utils.ReplaceString(Value, "Carton", "tile, wall")
        ' The two specific labour items come before the bare labour key for the same reason. The
        ' general entry only catches labour text that neither of them matched.
        Utils.ReplaceString(Value, "Main d'oeuvre facturable", "wire splitter")
        Utils.ReplaceString(Value, "Main d'oeuvre expédition", "wood glue")
        Utils.ReplaceString(Value, "Main d'oeuvre", "wire crimper")

        ' Assemblage is translated after every item entry, so the word is replaced in any text the
        ' item map reaches, including values already changed by the entries above.
        Utils.ReplaceString(Value, "Assemblage", "assembly")
    End Sub

    ''' <summary>
    ''' Builds a number shaped "(d) ddd-dddd" or "(dd) ddd-dddd", for example "(47) 305-8162". The
    ''' result is 12 or 13 characters, which fits the initial capacity of 17. The field's old value
    ''' plays no part.
    ''' </summary>
    Private Function GeneratePhoneNumber() As String

        ' A new generator is created on each call; the class keeps no random state between calls.
        Dim rand As Random = New Random
        Dim stringBuilder As New System.Text.StringBuilder(17)

        Dim i, j, k As Integer
        ' Next(1, 3) excludes its upper bound, so the region part has 1 or 2 digits.
        Dim regionCodeDigits As Integer

        'region code
        regionCodeDigits = rand.Next(1, 3)

        ' For example, with regionCodeDigits = 2 the pieces are "(" (1 character), two digits (2),
        ' ") " (2), three digits (3), "-" (1) and four digits (4), 13 characters in all. With one
        ' region digit the result is 12 characters.
        stringBuilder.Append("(")
        For i = 1 To regionCodeDigits
            ' Random.Next excludes its upper bound, so every digit here and in the two loops below
            ' is 0 through 8.
            stringBuilder.Append(CStr(rand.Next(0, 9)))
        Next

        stringBuilder.Append(") ")

        ' The middle group always has three digits and the last group always has four, so only the
        ' region part varies in length.
        For j = 1 To 3
            stringBuilder.Append(CStr(rand.Next(0, 9)))
        Next

        stringBuilder.Append("-")

        For k = 1 To 4
            stringBuilder.Append(CStr(rand.Next(0, 9)))
        Next

        Return stringBuilder.ToString()
    End Function

    ''' <summary>
    ''' Sets the country ID on Cust, then Addr, then Supp, and stops at the first failure. Tables
    ''' after a failed one are not updated, and tables already updated are not reverted here.
    ''' Returns True only when all three updates succeed.
    ''' </summary>
    Public Function UpdateExternalIdValue(ByVal Connection As System.Data.OleDb.OleDbConnection) As Boolean Implements ITranslator.UpdateExternalIdValue

        ' UpdateCountryField logs its own failure, so a False here needs no further logging. The
        ' caller only learns that some update failed, not which table it was.
        If Not UpdateCountryField(Connection, "Cust") Then
            Return False
        End If

        ' Addr is updated only after the Cust update has succeeded.
        If Not UpdateCountryField(Connection, "Addr") Then
            Return False
        End If

        ' Supp is reached only when both Cust and Addr have succeeded.
        If Not UpdateCountryField(Connection, "Supp") Then
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Sets ExCountryId on every row of the table, because the statement has no WHERE clause, and
    ''' all rows get the same value. TableName is concatenated into the SQL text, so it must be a
    ''' bare table name; this class passes only the three literals "Cust", "Addr" and "Supp".
    ''' </summary>
    Private Function UpdateCountryField(ByVal Connection As System.Data.OleDb.OleDbConnection, ByVal TableName As String) As Boolean
        ' The command runs on the connection the caller supplies; no transaction is opened here.
        Dim comm As System.Data.OleDb.OleDbCommand = Connection.CreateCommand()

        ' With TableName "Supp" the command text becomes UPDATE Supp SET ExCountryId=183. The &
        ' operator turns the integer into text, and the value is the same for every table.
        comm.CommandText = _
                  "UPDATE " & TableName & " SET ExCountryId=" & 183
        ' A CommandTimeout of 0 removes the time limit. An update over a large table waits as long
        ' as it takes instead of failing on a timeout.
        comm.CommandTimeout = 0

        ' A failed update is logged and reported as False instead of being thrown to the caller.
        ' This includes running on a connection that is not open, since ExecuteNonQuery throws in
        ' that case.
        Try
            ' The affected-row count returned by ExecuteNonQuery is not read, so an update that
            ' touches zero rows, for example on an empty table, still counts as success.
            comm.ExecuteNonQuery()
        Catch e As Exception
            'log error
            CType(Tordezo.Foundation.Instances.Application.AppObject, RalleRix._CApplication).LogEvent("Tordezo.Accounting.DemoUpdater.UnitedStatesTranslator::UpdateExternalIdValue: update query failed for field " & _
                          "(" & TableName & ".ExCountryId" & ") with message: " & e.Message, EventTypeEnum.etError)
            ' The Catch returns False after logging. The message names the table and column, for
            ' example (Cust.ExCountryId), so the three calls can be told apart in the log.
            Return False
        Finally
            ' Finally runs on both paths, including after the Return False in the Catch, so the
            ' command is always disposed.
            comm.Dispose()
        End Try

        ' The local reference is cleared after the command was disposed in Finally; nothing
        ' further uses it.
        comm = Nothing

        ' Reached only when ExecuteNonQuery returned without throwing.
        Return True
    End Function

End Class
