' Turns a parsed XML ration document into one iRationData record. The constructor fills a keyed
' header collection with defaults first. It then adds farm and animal values taken from the first
' element of each tag, converting pound-based weight, milk and price to kilogram units. Next it
' walks every child of Farm/feeds and matches each one by sampleid against Farm/Ration/Feed to get
' its name, cost and amount, building one keyed collection per feed. The header and the feed list
' are wrapped together and appended to RationData, which callers read once construction has
' finished.
Partial Module XMLRation
    Friend Class Version10
        ''' <summary>
        ''' The only output of the class. After a successful construction it holds one entry. The
        ''' Add is the last step before Exit Sub, so any earlier error leaves it empty.
        ''' </summary>
        Friend RationData As New List(Of iRationData)

        ''' <summary>
        ''' Goes into the header unchanged as AdjustMP; nothing in this class sets it to True.
        ''' </summary>
        Private AdjustMP As Boolean = False

        ''' <summary>
        ''' The units the file's amounts and energy values are read in. They are the source units
        ''' for the feed conversions to kg and mcal/kg, and they are also stored in the header.
        ''' </summary>
        Private AmountUOM As String = "lb", EnergyUOM As String = "mcal/lb"
        ''' <summary>
        ''' Written to the header as is; feed costs are stored without any currency conversion.
        ''' </summary>
        Private CurrencySymbol As String = "$"

        ''' <summary>
        ''' The file writes its decimals with a dot, whatever the user's culture.
        ''' </summary>
        Private Shared Function ParseDec(ByVal sText As String) As Decimal
            ' Decimal.Parse throws on empty or non-numeric text. Inside the constructor that throw
            ' jumps to its error handler, so one bad number stops the whole import.
            Return Decimal.Parse(sText, System.Globalization.CultureInfo.InvariantCulture)
        End Function

        ''' <summary>
        ''' A VB Collection keyed by field name, with an iKeyValue as each item. Collection.Add
        ''' raises an error on a duplicate key, so every Add is guarded by Contains, and the first
        ''' value stored under a key is the one that is kept.
        ''' </summary>
        Private HeaderData As New Collection
        ''' <summary>
        ''' One keyed Collection per feed, in the order of the feeds element.
        ''' </summary>
        Private FeedData As New List(Of Collection)

        Friend Sub New(ByVal RationName As String, xmlDoc As System.Xml.XmlDocument)
            ' Any runtime error jumps to ErrorHandler, which logs it and leaves the constructor
            ' without adding anything to RationData.
            On Error GoTo ErrorHandler

            'need to confirm it exists so we have this data in the ration record in the database to work with
            If Not HeaderData.Contains("LogUser") Then HeaderData.Add(New iKeyValue("LogUser", User.LoginUser), "LogUser")
            If Not HeaderData.Contains("RationName") Then HeaderData.Add(New iKeyValue("RationName", RationName), "RationName")
            If Not HeaderData.Contains("RationType") Then HeaderData.Add(New iKeyValue("RationType", 0), "RationType")
            If Not HeaderData.Contains("ClientRef") Then HeaderData.Add(New iKeyValue("ClientRef", "All"), "ClientRef")
            If Not HeaderData.Contains("MillRef") Then HeaderData.Add(New iKeyValue("MillRef", "All"), "MillRef")
            If Not HeaderData.Contains("Requirement") Then HeaderData.Add(New iKeyValue("Requirement", "Default"), "Requirement")
            ' BodyCondScore is stored as the string "2.75", and RationType as the integer 0.
            If Not HeaderData.Contains("BodyCondScore") Then HeaderData.Add(New iKeyValue("BodyCondScore", "2.75"), "BodyCondScore")
            ' Ten custom name/UOM pairs start blank, matching Custom01 to Custom10, which each
            ' feed sets to "0".
            If Not HeaderData.Contains("Custom01_Name") Then HeaderData.Add(New iKeyValue("Custom01_Name", ""), "Custom01_Name")
            If Not HeaderData.Contains("Custom01_UOM") Then HeaderData.Add(New iKeyValue("Custom01_UOM", ""), "Custom01_UOM")
            If Not HeaderData.Contains("Custom02_Name") Then HeaderData.Add(New iKeyValue("Custom02_Name", ""), "Custom02_Name")
            If Not HeaderData.Contains("Custom02_UOM") Then HeaderData.Add(New iKeyValue("Custom02_UOM", ""), "Custom02_UOM")
            If Not HeaderData.Contains("Custom03_Name") Then HeaderData.Add(New iKeyValue("Custom03_Name", ""), "Custom03_Name")
            If Not HeaderData.Contains("Custom03_UOM") Then HeaderData.Add(New iKeyValue("Custom03_UOM", ""), "Custom03_UOM")
            If Not HeaderData.Contains("Custom04_Name") Then HeaderData.Add(New iKeyValue("Custom04_Name", ""), "Custom04_Name")
            If Not HeaderData.Contains("Custom04_UOM") Then HeaderData.Add(New iKeyValue("Custom04_UOM", ""), "Custom04_UOM")
            If Not HeaderData.Contains("Custom05_Name") Then HeaderData.Add(New iKeyValue("Custom05_Name", ""), "Custom05_Name")
            If Not HeaderData.Contains("Custom05_UOM") Then HeaderData.Add(New iKeyValue("Custom05_UOM", ""), "Custom05_UOM")
            If Not HeaderData.Contains("Custom06_Name") Then HeaderData.Add(New iKeyValue("Custom06_Name", ""), "Custom06_Name")
            If Not HeaderData.Contains("Custom06_UOM") Then HeaderData.Add(New iKeyValue("Custom06_UOM", ""), "Custom06_UOM")
            If Not HeaderData.Contains("Custom07_Name") Then HeaderData.Add(New iKeyValue("Custom07_Name", ""), "Custom07_Name")
            If Not HeaderData.Contains("Custom07_UOM") Then HeaderData.Add(New iKeyValue("Custom07_UOM", ""), "Custom07_UOM")
            If Not HeaderData.Contains("Custom08_Name") Then HeaderData.Add(New iKeyValue("Custom08_Name", ""), "Custom08_Name")
            If Not HeaderData.Contains("Custom08_UOM") Then HeaderData.Add(New iKeyValue("Custom08_UOM", ""), "Custom08_UOM")
            If Not HeaderData.Contains("Custom09_Name") Then HeaderData.Add(New iKeyValue("Custom09_Name", ""), "Custom09_Name")
            If Not HeaderData.Contains("Custom09_UOM") Then HeaderData.Add(New iKeyValue("Custom09_UOM", ""), "Custom09_UOM")
            If Not HeaderData.Contains("Custom10_Name") Then HeaderData.Add(New iKeyValue("Custom10_Name", ""), "Custom10_Name")
            If Not HeaderData.Contains("Custom10_UOM") Then HeaderData.Add(New iKeyValue("Custom10_UOM", ""), "Custom10_UOM")

            Dim strEnglishMetric As String = "English"
            ' GetElementsByTagName searches the whole document, and the match is case-sensitive.
            ' Each scalar read therefore takes the first element with that exact tag anywhere, and
            ' keeps the default when there is none.
            If xmlDoc.GetElementsByTagName("unit").Count > 0 Then strEnglishMetric = xmlDoc.GetElementsByTagName("unit").Item(0).InnerText

            Dim strDate As String = ""
            If xmlDoc.GetElementsByTagName("date").Count > 0 Then strDate = xmlDoc.GetElementsByTagName("date").Item(0).InnerText

            Dim strFarmName As String = ""
            If xmlDoc.GetElementsByTagName("farmname").Count > 0 Then strFarmName = xmlDoc.GetElementsByTagName("farmname").Item(0).InnerText

            Dim strClient As String = ""
            If xmlDoc.GetElementsByTagName("organization").Count > 0 Then strClient = xmlDoc.GetElementsByTagName("organization").Item(0).InnerText

            Dim intRationNumber As Integer = 0
            ' The integer fields are assigned straight from InnerText through implicit conversion,
            ' so text that is not a number raises an error and aborts the import.
            If xmlDoc.GetElementsByTagName("rationnumber").Count > 0 Then intRationNumber = xmlDoc.GetElementsByTagName("rationnumber").Item(0).InnerText

            Dim strRationID As String = "" 'Purchasory
            If xmlDoc.GetElementsByTagName("rationID").Count > 0 Then strRationID = xmlDoc.GetElementsByTagName("rationID").Item(0).InnerText

            ' Reassigns the parameter from the file. The header already holds the argument's
            ' value, so this value reaches the header only if that default add is removed.
            If xmlDoc.GetElementsByTagName("rationname").Count > 0 Then RationName = xmlDoc.GetElementsByTagName("rationname").Item(0).InnerText

            Dim strPreparedBy As String = ""
            If xmlDoc.GetElementsByTagName("rationby").Count > 0 Then strPreparedBy = xmlDoc.GetElementsByTagName("rationby").Item(0).InnerText

            Dim strNotes As String = ""
            If xmlDoc.GetElementsByTagName("notes").Count > 0 Then strNotes = xmlDoc.GetElementsByTagName("notes").Item(0).InnerText

            Dim intNumIngredients As Integer = 0
            If xmlDoc.GetElementsByTagName("numingredients").Count > 0 Then intNumIngredients = xmlDoc.GetElementsByTagName("numingredients").Item(0).InnerText

            Dim breed As String = ""
            If xmlDoc.GetElementsByTagName("breed").Count > 0 Then breed = xmlDoc.GetElementsByTagName("breed").Item(0).InnerText

            ' Stored in the header as BreedType, and falls back to "Lactating" when the file has
            ' no type element.
            Dim [type] As String = "Lactating"
            If xmlDoc.GetElementsByTagName("type").Count > 0 Then [type] = xmlDoc.GetElementsByTagName("type").Item(0).InnerText

            Dim intLactationNumber As Integer = 0
            If xmlDoc.GetElementsByTagName("lactationNumber").Count > 0 Then intLactationNumber = xmlDoc.GetElementsByTagName("lactationNumber").Item(0).InnerText

            Dim sngBodyWeight_kg As Decimal = 0
            If xmlDoc.GetElementsByTagName("bodyWeightLbs").Count > 0 Then sngBodyWeight_kg = ParseDec(xmlDoc.GetElementsByTagName("bodyWeightLbs").Item(0).InnerText)
            ' The source unit here is always "lb". A missing bodyWeightLbs leaves 0 going into the
            ' conversion.
            sngBodyWeight_kg = ConvertUOMValue(sngBodyWeight_kg, "lb", "kg", 15)

            Dim intDIM As Integer = 0
            If xmlDoc.GetElementsByTagName("daysInMilk").Count > 0 Then intDIM = xmlDoc.GetElementsByTagName("daysInMilk").Item(0).InnerText

            Dim sngMilkProteinPct As Decimal = 0
            If xmlDoc.GetElementsByTagName("milkProteinPct").Count > 0 Then sngMilkProteinPct = ParseDec(xmlDoc.GetElementsByTagName("milkProteinPct").Item(0).InnerText)

            Dim sngMilkFatPct As Decimal = 0
            If xmlDoc.GetElementsByTagName("milkFatPct").Count > 0 Then sngMilkFatPct = ParseDec(xmlDoc.GetElementsByTagName("milkFatPct").Item(0).InnerText)

            Dim sngMilkProduction As Decimal = 0
            If xmlDoc.GetElementsByTagName("milkProductionLbs").Count > 0 Then sngMilkProduction = ParseDec(xmlDoc.GetElementsByTagName("milkProductionLbs").Item(0).InnerText)
            ' The milk production figure goes through the same fixed lb-to-kg conversion as body
            ' weight.
            sngMilkProduction = ConvertUOMValue(sngMilkProduction, "lb", "kg", 15)

            Dim sngMilkPrice_kg As Decimal = 0
            If xmlDoc.GetElementsByTagName("milkNetPricePerLbs").Count > 0 Then sngMilkPrice_kg = ParseDec(xmlDoc.GetElementsByTagName("milkNetPricePerLbs").Item(0).InnerText)
            ' Converts a price per pound into a price per kilogram before it is stored as
            ' MilkPrice.
            sngMilkPrice_kg = ConvertUOMValue(sngMilkPrice_kg, "$/lb", "$/kg", 15)

            If Not HeaderData.Contains("RationName") Then HeaderData.Add(New iKeyValue("RationName", RationName), "RationName")
            ' RationDate is added only when the date text passes IsDate. Otherwise the header has
            ' no RationDate key at all, so consumers must check for it.
            If Not HeaderData.Contains("RationDate") And IsDate(strDate) Then HeaderData.Add(New iKeyValue("RationDate", strDate), "RationDate")
            If Not HeaderData.Contains("BreedType") Then HeaderData.Add(New iKeyValue("BreedType", [type]), "BreedType")
            If Not HeaderData.Contains("BreedName") Then HeaderData.Add(New iKeyValue("BreedName", breed), "BreedName")
            If Not HeaderData.Contains("LactationNo") Then HeaderData.Add(New iKeyValue("LactationNo", intLactationNumber), "LactationNo")

            ' The header records the source units and currency symbol next to values that have
            ' already been converted to kg.
            If Not HeaderData.Contains("CurrencySymbol") Then HeaderData.Add(New iKeyValue("CurrencySymbol", CurrencySymbol), "CurrencySymbol")
            If Not HeaderData.Contains("AmountUOM") Then HeaderData.Add(New iKeyValue("AmountUOM", AmountUOM), "AmountUOM")
            If Not HeaderData.Contains("EnergyUOM") Then HeaderData.Add(New iKeyValue("EnergyUOM", EnergyUOM), "EnergyUOM")

            If Not HeaderData.Contains("AdjustMP") Then HeaderData.Add(New iKeyValue("AdjustMP", AdjustMP), "AdjustMP")
            If Not HeaderData.Contains("PreparedBy") Then HeaderData.Add(New iKeyValue("PreparedBy", strPreparedBy), "PreparedBy")
            If Not HeaderData.Contains("BodyWeight") Then HeaderData.Add(New iKeyValue("BodyWeight", sngBodyWeight_kg), "BodyWeight")
            If Not HeaderData.Contains("DaysInMilk") Then HeaderData.Add(New iKeyValue("DaysInMilk", intDIM), "DaysInMilk")
            If Not HeaderData.Contains("MilkProteinPct") Then HeaderData.Add(New iKeyValue("MilkProteinPct", sngMilkProteinPct), "MilkProteinPct")
            If Not HeaderData.Contains("MilkFatPct") Then HeaderData.Add(New iKeyValue("MilkFatPct", sngMilkFatPct), "MilkFatPct")
            If Not HeaderData.Contains("MilkProduction") Then HeaderData.Add(New iKeyValue("MilkProduction", sngMilkProduction), "MilkProduction")
            If Not HeaderData.Contains("MilkPrice") Then HeaderData.Add(New iKeyValue("MilkPrice", sngMilkPrice_kg), "MilkPrice")

            '************************************************
            'Feeds Calculcations and import
            '************************************************

            Dim rationInstance As System.Xml.XmlNode = xmlDoc.SelectNodes("Farm").Item(0)

            ' ChildNodes returns every child node, not just elements. Each child must therefore be
            ' a feed element that carries all the sub-elements read below.
            Dim feedsArray As System.Xml.XmlNodeList = rationInstance.SelectNodes("feeds").Item(0).ChildNodes

            Dim rationNode As System.Xml.XmlNode = rationInstance.SelectNodes("Ration").Item(0)
            Dim rationInfo As System.Xml.XmlNode = rationNode.SelectNodes("Rationinfo").Item(0)

            ' All Feed entries under Ration. The inner loop searches them for each feed, which
            ' gives name, cost and amount.
            Dim rationFeeds As System.Xml.XmlNodeList = rationNode.SelectNodes("Feed")

            Dim i As Integer = 0

            For Each xNode As Xml.XmlNode In feedsArray
                ' Each of these sub-elements is required. If one is missing, SelectSingleNode
                ' returns Nothing and the InnerText access aborts the whole import.
                Dim sampID As String = xNode.SelectSingleNode("sampleid").InnerText
                Dim desc As String = xNode.SelectSingleNode("describe").InnerText
                Dim dateSampled As String = xNode.SelectSingleNode("datesampled").InnerText

                ' Dry matter is a percentage. It is used below to turn the dry matter amount into
                ' an as-fed amount.
                Dim drymatter As Decimal = ParseDec(xNode.SelectSingleNode("drymatter").InnerText)

                'Fibre
                Dim aciddetergentfiber_dm As Decimal = ParseDec(xNode.SelectSingleNode("aciddetergentfiber_dm").InnerText)
                Dim neutraldetergentfiber_dm As Decimal = ParseDec(xNode.SelectSingleNode("neutraldetergentfiber_dm").InnerText)
                Dim nonfibercarbohydrates_dm As Decimal = ParseDec(xNode.SelectSingleNode("nonfibercarbohydrates_dm").InnerText)
                Dim starch_dm As Decimal = ParseDec(xNode.SelectSingleNode("starch_dm").InnerText)

                'Energy
                Dim netenergylactation As Decimal = ParseDec(xNode.SelectSingleNode("netenergylactation").InnerText)
                Dim crudeprotein_dm As Decimal = ParseDec(xNode.SelectSingleNode("crudeprotein_dm").InnerText)
                Dim crudefat_dm As Decimal = ParseDec(xNode.SelectSingleNode("crudefat_dm").InnerText)

                'Minerals
                Dim phosphorus_dm As Decimal = ParseDec(xNode.SelectSingleNode("phosphorus_dm").InnerText)
                Dim calcium_dm As Decimal = ParseDec(xNode.SelectSingleNode("calcium_dm").InnerText)
                Dim sulfur_dm As Decimal = ParseDec(xNode.SelectSingleNode("sulfur_dm").InnerText)
                Dim potassium_dm As Decimal = ParseDec(xNode.SelectSingleNode("potassium_dm").InnerText)
                Dim magnesium_dm As Decimal = ParseDec(xNode.SelectSingleNode("magnesium_dm").InnerText)
                Dim sodium_dm As Decimal = ParseDec(xNode.SelectSingleNode("sodium_dm").InnerText)
                Dim chloride_dm As Decimal = ParseDec(xNode.SelectSingleNode("chloride_dm").InnerText)

                'Trace Minerals
                Dim copper_ppm As Decimal = ParseDec(xNode.SelectSingleNode("copper_ppm").InnerText)
                Dim iron_ppm As Decimal = ParseDec(xNode.SelectSingleNode("iron_ppm").InnerText)
                Dim manganese_ppm As Decimal = ParseDec(xNode.SelectSingleNode("manganese_ppm").InnerText)
                Dim selenium_ppm As Decimal = ParseDec(xNode.SelectSingleNode("selenium_ppm").InnerText)
                Dim zinc_ppm As Decimal = ParseDec(xNode.SelectSingleNode("zinc_ppm").InnerText)

                ' Counts feeds from 1 and becomes FeedOrder, so the order follows the feeds
                ' element, not the order of the Ration/Feed entries.
                i += 1

                ' These are reset for each feed. If no Feed entry matches, the feed is still
                ' added, with an empty name and zero cost and amounts.
                Dim feedName As String = "", cost As Decimal = 0, amount As Decimal = 0, asFed As Decimal = 0
                For Each xFeed As Xml.XmlNode In rationFeeds
                    Dim feedSampID As String = xFeed.SelectSingleNode("sampleid").InnerText
                    ' Only the first Feed whose sampleid text equals the feed's sampleid is used;
                    ' Exit For skips any later duplicates.
                    If feedSampID = sampID Then
                        feedName = xFeed.SelectSingleNode("feedname").InnerText
                        cost = ParseDec(xFeed.SelectSingleNode("feedcost").InnerText)
                        amount = ParseDec(xFeed.SelectSingleNode("feedamount").InnerText)
                        ' feedamount is the dry matter amount, and asFed ends up holding the as-fed
                        ' amount.
                        asFed = amount
                        ' For example, an amount of 20 with drymatter 40 gives 20 / 0.4 = 50. When
                        ' drymatter is 0 or less, asFed stays equal to amount, which avoids
                        ' dividing by zero.
                        If drymatter > 0 Then asFed = amount / (drymatter / 100)
                        Exit For
                    End If
                Next

                ' A new collection for each feed, so these Contains checks only keep the same
                ' pattern used for the header.
                Dim colFeed As New Collection
                If Not colFeed.Contains("LogUser") Then colFeed.Add(New iKeyValue("LogUser", User.LoginUser), "LogUser")
                ' LogDate is the current time formatted by ToString in the current culture.
                If Not colFeed.Contains("LogDate") Then colFeed.Add(New iKeyValue("LogDate", Now.ToString()), "LogDate")
                If Not colFeed.Contains("FeedMixed") Then colFeed.Add(New iKeyValue("FeedMixed", "0"), "FeedMixed")
                If Not colFeed.Contains("MixRef") Then colFeed.Add(New iKeyValue("MixRef", ""), "MixRef")
                If Not colFeed.Contains("ClientRef") Then colFeed.Add(New iKeyValue("ClientRef", "All"), "ClientRef")
                If Not colFeed.Contains("MillRef") Then colFeed.Add(New iKeyValue("MillRef", "All"), "MillRef")

                ' Every feed gets "0" for each of the ten custom fields, to match the ten blank
                ' custom names in the header.
                If Not colFeed.Contains("Custom01") Then colFeed.Add(New iKeyValue("Custom01", "0"), "Custom01")
                If Not colFeed.Contains("Custom02") Then colFeed.Add(New iKeyValue("Custom02", "0"), "Custom02")
                If Not colFeed.Contains("Custom03") Then colFeed.Add(New iKeyValue("Custom03", "0"), "Custom03")
                If Not colFeed.Contains("Custom04") Then colFeed.Add(New iKeyValue("Custom04", "0"), "Custom04")
                If Not colFeed.Contains("Custom05") Then colFeed.Add(New iKeyValue("Custom05", "0"), "Custom05")
                If Not colFeed.Contains("Custom06") Then colFeed.Add(New iKeyValue("Custom06", "0"), "Custom06")
                If Not colFeed.Contains("Custom07") Then colFeed.Add(New iKeyValue("Custom07", "0"), "Custom07")
                If Not colFeed.Contains("Custom08") Then colFeed.Add(New iKeyValue("Custom08", "0"), "Custom08")
                If Not colFeed.Contains("Custom09") Then colFeed.Add(New iKeyValue("Custom09", "0"), "Custom09")
                If Not colFeed.Contains("Custom10") Then colFeed.Add(New iKeyValue("Custom10", "0"), "Custom10")
                ' FeedOrder records this feed's position in the feeds element, counting from 1.
                If Not colFeed.Contains("FeedOrder") Then colFeed.Add(New iKeyValue("FeedOrder", i), "FeedOrder")

                If Not colFeed.Contains("FeedName") Then colFeed.Add(New iKeyValue("FeedName", feedName), "FeedName")
                ' Every imported feed is marked with the source "User".
                If Not colFeed.Contains("FeedSource") Then colFeed.Add(New iKeyValue("FeedSource", "User"), "FeedSource")

                ' AsfedAmt comes from asFed and DMAmt from amount, both converted from AmountUOM to
                ' kg.
                If Not colFeed.Contains("AsfedAmt") Then colFeed.Add(New iKeyValue("AsfedAmt", ConvertUOMValue(asFed, AmountUOM, "kg", 15)), "AsfedAmt")
                If Not colFeed.Contains("DMAmt") Then colFeed.Add(New iKeyValue("DMAmt", ConvertUOMValue(amount, AmountUOM, "kg", 15)), "DMAmt")
                If Not colFeed.Contains("DMPct") Then colFeed.Add(New iKeyValue("DMPct", drymatter), "DMPct")

                ' The cost is kept as read and labelled with AmountUOM, while the amounts next to
                ' it are converted to kg.
                If Not colFeed.Contains("CostAmt") Then colFeed.Add(New iKeyValue("CostAmt", cost), "CostAmt")
                If Not colFeed.Contains("CostUOM") Then colFeed.Add(New iKeyValue("CostUOM", AmountUOM), "CostUOM")

                ' Only energy is converted, from EnergyUOM to mcal/kg. The percentage and ppm
                ' values that follow are copied unchanged.
                If Not colFeed.Contains("NelEnr") Then colFeed.Add(New iKeyValue("NelEnr", ConvertUOMValue(netenergylactation, EnergyUOM, "mcal/kg", 15)), "NelEnr")
                If Not colFeed.Contains("ADFPct") Then colFeed.Add(New iKeyValue("ADFPct", aciddetergentfiber_dm), "ADFPct")
                If Not colFeed.Contains("NDFPct") Then colFeed.Add(New iKeyValue("NDFPct", neutraldetergentfiber_dm), "NDFPct")
                If Not colFeed.Contains("NFCPct") Then colFeed.Add(New iKeyValue("NFCPct", nonfibercarbohydrates_dm), "NFCPct")
                If Not colFeed.Contains("StarchPct") Then colFeed.Add(New iKeyValue("StarchPct", starch_dm), "StarchPct")

                If Not colFeed.Contains("CPPct") Then colFeed.Add(New iKeyValue("CPPct", crudeprotein_dm), "CPPct")
                If Not colFeed.Contains("CaPct") Then colFeed.Add(New iKeyValue("CaPct", calcium_dm), "CaPct")
                If Not colFeed.Contains("PPct") Then colFeed.Add(New iKeyValue("PPct", phosphorus_dm), "PPct")

                If Not colFeed.Contains("MgPct") Then colFeed.Add(New iKeyValue("MgPct", magnesium_dm), "MgPct")
                If Not colFeed.Contains("KPct") Then colFeed.Add(New iKeyValue("KPct", potassium_dm), "KPct")
                If Not colFeed.Contains("NaPct") Then colFeed.Add(New iKeyValue("NaPct", sodium_dm), "NaPct")
                If Not colFeed.Contains("ClPct") Then colFeed.Add(New iKeyValue("ClPct", chloride_dm), "ClPct")
                If Not colFeed.Contains("SPct") Then colFeed.Add(New iKeyValue("SPct", sulfur_dm), "SPct")

                If Not colFeed.Contains("CuRat") Then colFeed.Add(New iKeyValue("CuRat", copper_ppm), "CuRat")
                If Not colFeed.Contains("FeRat") Then colFeed.Add(New iKeyValue("FeRat", iron_ppm), "FeRat")
                If Not colFeed.Contains("MnRat") Then colFeed.Add(New iKeyValue("MnRat", manganese_ppm), "MnRat")
                If Not colFeed.Contains("SeRat") Then colFeed.Add(New iKeyValue("SeRat", selenium_ppm), "SeRat")
                If Not colFeed.Contains("ZnRat") Then colFeed.Add(New iKeyValue("ZnRat", zinc_ppm), "ZnRat")

                ' Appended in loop order, which matches FeedOrder.
                FeedData.Add(colFeed)
            Next


            ' Header and feeds fill the first two arguments, and the other four are passed as
            ' Nothing. This is the only place an entry is added to RationData.
            RationData.Add(New iRationData(HeaderData, FeedData, Nothing, Nothing, Nothing, Nothing))


            Exit Sub
ErrorHandler:
            ' Logs the error and returns. RationData then stays empty, which is how callers can
            ' tell that the import failed.
            LogError("RationImport.XMLRation.Version30 Line " & Err.Erl, Err.Number, Err.Description, True)
        End Sub
    End Class
End Module
