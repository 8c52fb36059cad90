''' <summary>
''' Fixed catalogue of 562 field definitions held in one array. The constructor fills it once, and
''' it is read through Item, List and For Each. Rows are grouped by source in this order: Breed 0 to
''' 10, Mix 11 to 26, Ration 27 to 77, Feed 78 to 241, Con 242 to 337, Req 338 to 394, Tot 395 to
''' 504, Dif 505 to 561. A field name is unique within its source, but several names repeat across
''' Breed, Mix, Ration and Feed. A name alone therefore does not pick out one row, so pass the
''' source wherever that matters.
''' </summary>
Friend Class FieldDefs
    Implements IEnumerable

    ''' <summary>
    ''' Builds every row on each construction, so each new FieldDefs repeats all 562 allocations and
    ''' no rows are shared between instances. Each row is positional: source, name, five Boolean
    ''' flags, type, an integer read per type, then an optional unit and label. Rows that stop after
    ''' the integer take the iFieldDef constructor's defaults for unit and label. The five flags are
    ''' not named at the call site, so two swapped flags still compile and change behaviour without
    ''' warning; copy a new row from a neighbour of the same kind. The integer after the type reads
    ''' per type: string rows carry sizes such as 20, 50, 100 and 8000, and decimal rows carry 0 to
    ''' 4.
    ''' </summary>
    Public Sub New()

        ' The bound is the last index, not the count, so 561 gives 562 slots numbered 0 to 561. A
        ' new row needs this bound raised and every later index shifted. A slot left unfilled
        ' stays Nothing, and Item and List then throw NullReferenceException when they read
        ' FieldSource from it.
        ReDim eFieldDefs(561)

        ' Breed rows, 0 to 10. The trailing numbers on this block, the Mix block and the Feed
        ' block repeat the array index and must be kept in step by hand after an insertion; the
        ' other blocks carry none.
        eFieldDefs(0) = New iFieldDef(eFieldSource.Breed, "BreedID", False, False, False, False, False, eFieldType.eInteger, 0, "-", "Code")                   '0
        ' BreedName stops at its size of 50, so its unit and label come from the iFieldDef
        ' defaults. Rows 1 to 3 and row 10 do the same. Its flags F,T,T,T,F differ from Ration row
        ' 45, which is F,T,T,T,T, in the fifth place only. An unfiltered Item("BreedName") returns
        ' this row, so the fifth flag reads False unless eFieldSource.Ration is passed.
        eFieldDefs(1) = New iFieldDef(eFieldSource.Breed, "BreedName", False, True, True, True, False, eFieldType.eString, 50)                               '1
        ' BreedType is 20 wide here and also 20 on Ration row 44, but row 44 sets the fourth and
        ' fifth flags True where this row sets them False. The two rows are separate objects, so
        ' editing one leaves the other as it is.
        eFieldDefs(2) = New iFieldDef(eFieldSource.Breed, "BreedType", False, True, True, False, False, eFieldType.eString, 20)                              '2
        ' LactationNo is a decimal with 0 places and no unit, not an integer like DaysInMilk.
        ' Ration row 48 repeats the same flags, type and places, so for this name the source
        ' chosen changes only the FieldSource of the row returned.
        eFieldDefs(3) = New iFieldDef(eFieldSource.Breed, "LactationNo", False, True, True, False, True, eFieldType.eDecimal, 0)                             '3
        ' BodyWeight matches Ration row 46 in flags, type, places and unit kg. Apart from
        ' FieldSource, an unfiltered lookup and one filtered by eFieldSource.Ration give the same
        ' settings.
        eFieldDefs(4) = New iFieldDef(eFieldSource.Breed, "BodyWeight", False, True, True, False, True, eFieldType.eDecimal, 0, "kg")                        '4
        ' MilkProduction carries unit kg under both Breed and Ration. The places count is the only
        ' setting that separates it from row 50. A lookup without a source therefore picks this
        ' 0-place version, not the 2-place one.
        eFieldDefs(5) = New iFieldDef(eFieldSource.Breed, "MilkProduction", False, True, True, False, True, eFieldType.eDecimal, 0, "kg")                    '5
        ' The unit string pct is distinct from pctdm, pctcp and the other pct-prefixed units on
        ' Feed rows. Comparing units by their pct prefix alone would lump these rows together.
        eFieldDefs(6) = New iFieldDef(eFieldSource.Breed, "MilkFatPct", False, True, True, False, True, eFieldType.eDecimal, 2, "pct")                       '6
        ' MilkProteinPct splits the same way as MilkFatPct. An unfiltered lookup returns this row
        ' with unit pct, while eFieldSource.Ration returns row 52 with the default unit. Both rows
        ' have 2 places.
        eFieldDefs(7) = New iFieldDef(eFieldSource.Breed, "MilkProteinPct", False, True, True, False, True, eFieldType.eDecimal, 2, "pct")                   '7
        ' The three m-prefixed rows 8 to 10 set all five flags False, the same pattern as the ID
        ' rows such as BreedID, and they carry 4 places, the most of any Breed row. The names
        ' exist only under Breed, so Item finds them with or without a source.
        eFieldDefs(8) = New iFieldDef(eFieldSource.Breed, "mBodyWeight", False, False, False, False, False, eFieldType.eDecimal, 4, "kg")                     '8
        ' mCalfWeight copies every setting of mBodyWeight, including unit kg and 4 places; only
        ' the name differs.
        eFieldDefs(9) = New iFieldDef(eFieldSource.Breed, "mCalfWeight", False, False, False, False, False, eFieldType.eDecimal, 4, "kg")                     '9
        ' mGain stops after its places count. Unlike rows 8 and 9 it therefore takes the default
        ' unit and label rather than kg.
        eFieldDefs(10) = New iFieldDef(eFieldSource.Breed, "mGain", False, False, False, False, False, eFieldType.eDecimal, 4)                               '10

        ' Mix rows, 11 to 26. ClientRef, MillRef, PreparedBy, PreparedFor, AmountUOM, EnergyUOM,
        ' CostUOM and CostAmt also appear under Ration or Feed at higher indices. An unfiltered
        ' Item lookup of these names returns the Mix row.
        eFieldDefs(11) = New iFieldDef(eFieldSource.Mix, "MixID", False, False, False, False, False, eFieldType.eInteger, 0, "-", "Code")                     '11
        ' MixDate and RationDate at row 30 are the only eFieldType.eDateTime rows, and both carry
        ' 20 in the integer slot. MixDate has no twin in another source.
        eFieldDefs(12) = New iFieldDef(eFieldSource.Mix, "MixDate", False, True, True, False, False, eFieldType.eDateTime, 20)                                '12
        ' FeedSource has size 10 and label Source both here and on Feed row 83. Here the flags are
        ' F,T,T,T,F, while on Feed they are F,F,F,T,F. An unfiltered lookup returns this row, so
        ' code that needs the Feed flags must pass eFieldSource.Feed.
        eFieldDefs(13) = New iFieldDef(eFieldSource.Mix, "FeedSource", False, True, True, True, False, eFieldType.eString, 10, "-", "Source")               '13
        ' FeedRef, FeedName, FeedType and FeedClass keep the second and third flags True here,
        ' while their Feed twins at rows 84 to 87 set both False. Sizes match between each pair:
        ' 50, 100, 50 and 50.
        eFieldDefs(14) = New iFieldDef(eFieldSource.Mix, "FeedRef", False, True, True, False, False, eFieldType.eString, 50)                                 '14
        ' FeedName also differs in its fourth flag: F,T,T,F,F here against F,F,F,T,F on Feed row
        ' 85. The only settings the two rows share are size 100 and the string type.
        eFieldDefs(15) = New iFieldDef(eFieldSource.Mix, "FeedName", False, True, True, False, False, eFieldType.eString, 100)                               '15
        ' FeedType and FeedClass set flags two to five True here, whereas the Feed rows 86 and 87
        ' keep only the fourth and fifth. Neither name has a Ration row.
        eFieldDefs(16) = New iFieldDef(eFieldSource.Mix, "FeedType", False, True, True, True, True, eFieldType.eString, 50)                                  '16
        eFieldDefs(17) = New iFieldDef(eFieldSource.Mix, "FeedClass", False, True, True, True, True, eFieldType.eString, 50)                                 '17
        ' ClientRef and MillRef carry no label here or under Ration at rows 33 and 34, but Feed
        ' rows 88 and 89 are labelled Client and Mill. A label read through an unfiltered lookup
        ' therefore comes back as the default.
        eFieldDefs(18) = New iFieldDef(eFieldSource.Mix, "ClientRef", False, True, True, False, False, eFieldType.eString, 50)                               '18
        eFieldDefs(19) = New iFieldDef(eFieldSource.Mix, "MillRef", False, True, True, False, False, eFieldType.eString, 50)                                 '19
        ' PreparedBy and PreparedFor, both size 100, have the same settings here and under Ration
        ' at rows 35 and 36. Neither has a Feed row, so a lookup filtered by eFieldSource.Feed
        ' finds nothing for them.
        eFieldDefs(20) = New iFieldDef(eFieldSource.Mix, "PreparedBy", False, True, True, False, False, eFieldType.eString, 100)                            '20
        eFieldDefs(21) = New iFieldDef(eFieldSource.Mix, "PreparedFor", False, True, True, False, False, eFieldType.eString, 100)                           '21
        ' AmountUOM and EnergyUOM use F,T,T,T,T, string 50, matching Ration rows 39 and 40
        ' exactly. Since the settings agree, the Mix row that an unfiltered lookup returns reads
        ' the same as the Ration row apart from FieldSource.
        eFieldDefs(22) = New iFieldDef(eFieldSource.Mix, "AmountUOM", False, True, True, True, True, eFieldType.eString, 50)                                '22
        eFieldDefs(23) = New iFieldDef(eFieldSource.Mix, "EnergyUOM", False, True, True, True, True, eFieldType.eString, 50)                                 '23
        ' Every Boolean row in the catalogue carries 1 in the integer slot. This Mix copy of
        ' Stocked has flags F,T,T,F,F, while Feed row 90 sets all five False.
        eFieldDefs(24) = New iFieldDef(eFieldSource.Mix, "Stocked", False, True, True, False, False, eFieldType.eBoolean, 1)                                  '24
        ' CostUOM here has no label. Feed row 117, with the same flags and size, is labelled
        ' CostUOM, so the label depends on which source is asked for.
        eFieldDefs(25) = New iFieldDef(eFieldSource.Mix, "CostUOM", False, True, True, True, True, eFieldType.eString, 50)                                   '25
        ' Item("CostAmt") stops here at index 26 and returns a 4-place decimal with the default
        ' unit and label and the first flag False. Item("CostAmt", eFieldSource.Feed) scans on to
        ' row 118 and returns the first flag True, unit "$" and label BulkCost.
        eFieldDefs(26) = New iFieldDef(eFieldSource.Mix, "CostAmt", False, True, True, False, True, eFieldType.eDecimal, 4)                                  '26

        ' Ration header rows, 27 to 43, followed by animal rows from 44 and custom-slot rows from
        ' 58.
        eFieldDefs(27) = New iFieldDef(eFieldSource.Ration, "CatalogID", False, True, True, False, False, eFieldType.eInteger, 0, "-", "Catalog")
        ' RationID here and at Feed row 78 have equal settings: every flag False, integer, label
        ' Code. An unfiltered lookup returns this row at index 28, fifty rows before the Feed one.
        eFieldDefs(28) = New iFieldDef(eFieldSource.Ration, "RationID", False, False, False, False, False, eFieldType.eInteger, 0, "-", "Code")
        ' RationType, like the ID rows, sets every flag False, but its label is Type instead of
        ' Code.
        eFieldDefs(29) = New iFieldDef(eFieldSource.Ration, "RationType", False, False, False, False, False, eFieldType.eInteger, 0, "-", "Type")
        ' RationDate is the second of the two date rows. It carries 20 like MixDate and has the
        ' second and third flags True.
        eFieldDefs(30) = New iFieldDef(eFieldSource.Ration, "RationDate", False, True, True, False, False, eFieldType.eDateTime, 20)
        ' RationName, size 100, and RationComment, size 8000, exist only under Ration, so Item
        ' finds both without a source filter.
        eFieldDefs(31) = New iFieldDef(eFieldSource.Ration, "RationName", False, True, True, False, False, eFieldType.eString, 100)
        ' At 8000 this is the widest string in the catalogue; every other string row is 100 or
        ' less.
        eFieldDefs(32) = New iFieldDef(eFieldSource.Ration, "RationComment", False, True, True, False, False, eFieldType.eString, 8000, "-", "Comments")
        ' ClientRef under Ration copies Mix row 18 in every setting but source. Item without a
        ' source never reaches it, because row 18 comes first in the scan.
        eFieldDefs(33) = New iFieldDef(eFieldSource.Ration, "ClientRef", False, True, True, False, False, eFieldType.eString, 50)
        eFieldDefs(34) = New iFieldDef(eFieldSource.Ration, "MillRef", False, True, True, False, False, eFieldType.eString, 50)
        eFieldDefs(35) = New iFieldDef(eFieldSource.Ration, "PreparedBy", False, True, True, False, False, eFieldType.eString, 100)
        eFieldDefs(36) = New iFieldDef(eFieldSource.Ration, "PreparedFor", False, True, True, False, False, eFieldType.eString, 100)
        ' CurrencySymbol, at size 5, is the narrowest string row in the catalogue and exists only
        ' here. Its label is Currency.
        eFieldDefs(37) = New iFieldDef(eFieldSource.Ration, "CurrencySymbol", False, True, True, False, False, eFieldType.eString, 5, "-", "Currency")
        ' Requirement has flags F,T,T,F,T: the fifth flag is True but the fourth is not. The two
        ' UOM rows after it set both True, and the header rows before it leave the fifth False.
        eFieldDefs(38) = New iFieldDef(eFieldSource.Ration, "Requirement", False, True, True, False, True, eFieldType.eString, 10)
        eFieldDefs(39) = New iFieldDef(eFieldSource.Ration, "AmountUOM", False, True, True, True, True, eFieldType.eString, 50)
        eFieldDefs(40) = New iFieldDef(eFieldSource.Ration, "EnergyUOM", False, True, True, True, True, eFieldType.eString, 50)
        ' The three Boolean rows 41 to 43 share flags F,T,T,F,T and appear only under Ration. Mix
        ' Stocked sets the fifth flag False, so these rows and Mix Stocked differ in that flag.
        eFieldDefs(41) = New iFieldDef(eFieldSource.Ration, "CalculateNel", False, True, True, False, True, eFieldType.eBoolean, 1)
        eFieldDefs(42) = New iFieldDef(eFieldSource.Ration, "AdjustMP", False, True, True, False, True, eFieldType.eBoolean, 1)
        eFieldDefs(43) = New iFieldDef(eFieldSource.Ration, "AdjustRDP", False, True, True, False, True, eFieldType.eBoolean, 1)

        ' BreedType, BreedName, BodyWeight, LactationNo, MilkProduction, MilkFatPct and
        ' MilkProteinPct are also Breed names at indices 1 to 7. Item without a source returns the
        ' Breed row for them, so ask for eFieldSource.Ration here. The paired rows differ:
        ' MilkProduction has 0 places under Breed and 2 here, and MilkFatPct has unit pct under
        ' Breed and the default here.
        eFieldDefs(44) = New iFieldDef(eFieldSource.Ration, "BreedType", False, True, True, True, True, eFieldType.eString, 20)
        ' BreedName under Ration sets all four trailing flags True, against F,T,T,T,F on Breed row
        ' 1, with the same size of 50.
        eFieldDefs(45) = New iFieldDef(eFieldSource.Ration, "BreedName", False, True, True, True, True, eFieldType.eString, 50)
        eFieldDefs(46) = New iFieldDef(eFieldSource.Ration, "BodyWeight", False, True, True, False, True, eFieldType.eDecimal, 0, "kg")
        ' BodyCondScore exists only here, with 2 places and no unit, so it is found with or
        ' without eFieldSource.Ration.
        eFieldDefs(47) = New iFieldDef(eFieldSource.Ration, "BodyCondScore", False, True, True, False, True, eFieldType.eDecimal, 2)
        eFieldDefs(48) = New iFieldDef(eFieldSource.Ration, "LactationNo", False, True, True, False, True, eFieldType.eDecimal, 0)
        ' MilkPrice has 4 places and unit "$/kg" and exists only under Ration, so an unfiltered
        ' lookup reaches it directly at index 49.
        eFieldDefs(49) = New iFieldDef(eFieldSource.Ration, "MilkPrice", False, True, True, False, True, eFieldType.eDecimal, 4, "$/kg")
        eFieldDefs(50) = New iFieldDef(eFieldSource.Ration, "MilkProduction", False, True, True, False, True, eFieldType.eDecimal, 2, "kg")
        eFieldDefs(51) = New iFieldDef(eFieldSource.Ration, "MilkFatPct", False, True, True, False, True, eFieldType.eDecimal, 2)
        eFieldDefs(52) = New iFieldDef(eFieldSource.Ration, "MilkProteinPct", False, True, True, False, True, eFieldType.eDecimal, 2)
        ' DaysInMilk through AgeAtFresh, rows 53 to 57, are the integer rows of the animal group.
        ' Like every integer row in the catalogue, they carry 0 in the integer slot.
        eFieldDefs(53) = New iFieldDef(eFieldSource.Ration, "DaysInMilk", False, True, True, False, True, eFieldType.eInteger, 0)
        eFieldDefs(54) = New iFieldDef(eFieldSource.Ration, "DaysToCalf", False, True, True, False, True, eFieldType.eInteger, 0)
        ' DailyGain is the only row from 44 to 57 whose first flag is True. Copying it as a
        ' template for a new animal row would carry that flag across.
        eFieldDefs(55) = New iFieldDef(eFieldSource.Ration, "DailyGain", True, True, True, False, True, eFieldType.eInteger, 0)
        eFieldDefs(56) = New iFieldDef(eFieldSource.Ration, "AgeInMonths", False, True, True, False, True, eFieldType.eInteger, 0)
        eFieldDefs(57) = New iFieldDef(eFieldSource.Ration, "AgeAtFresh", False, True, True, False, True, eFieldType.eInteger, 0)

        ' Ten custom slots, each a _Name and _UOM pair with two-digit suffixes 01 to 10, giving 20
        ' rows from 58 to 77. The value rows with the same numbering are Custom01 to Custom10
        ' under Feed and CustomNNCon, CustomNNReq, CustomNNTot and CustomNNDif under the other
        ' sources. Each of those sources holds exactly ten.
        eFieldDefs(58) = New iFieldDef(eFieldSource.Ration, "Custom01_Name", False, True, True, False, False, eFieldType.eString, 50, "-", "UOM")
        ' Each custom _Name and _UOM pair shares size 50, unit "-" and label UOM. The _UOM row
        ' differs only in its fourth flag, True against False, so the label cannot tell the two
        ' rows apart.
        eFieldDefs(59) = New iFieldDef(eFieldSource.Ration, "Custom01_UOM", False, True, True, True, False, eFieldType.eString, 50, "-", "UOM")
        eFieldDefs(60) = New iFieldDef(eFieldSource.Ration, "Custom02_Name", False, True, True, False, False, eFieldType.eString, 50, "-", "UOM")
        eFieldDefs(61) = New iFieldDef(eFieldSource.Ration, "Custom02_UOM", False, True, True, True, False, eFieldType.eString, 50, "-", "UOM")
        eFieldDefs(62) = New iFieldDef(eFieldSource.Ration, "Custom03_Name", False, True, True, False, False, eFieldType.eString, 50, "-", "UOM")
        eFieldDefs(63) = New iFieldDef(eFieldSource.Ration, "Custom03_UOM", False, True, True, True, False, eFieldType.eString, 50, "-", "UOM")
        eFieldDefs(64) = New iFieldDef(eFieldSource.Ration, "Custom04_Name", False, True, True, False, False, eFieldType.eString, 50, "-", "UOM")
        eFieldDefs(65) = New iFieldDef(eFieldSource.Ration, "Custom04_UOM", False, True, True, True, False, eFieldType.eString, 50, "-", "UOM")
        eFieldDefs(66) = New iFieldDef(eFieldSource.Ration, "Custom05_Name", False, True, True, False, False, eFieldType.eString, 50, "-", "UOM")
        eFieldDefs(67) = New iFieldDef(eFieldSource.Ration, "Custom05_UOM", False, True, True, True, False, eFieldType.eString, 50, "-", "UOM")
        eFieldDefs(68) = New iFieldDef(eFieldSource.Ration, "Custom06_Name", False, True, True, False, False, eFieldType.eString, 50, "-", "UOM")
        eFieldDefs(69) = New iFieldDef(eFieldSource.Ration, "Custom06_UOM", False, True, True, True, False, eFieldType.eString, 50, "-", "UOM")
        eFieldDefs(70) = New iFieldDef(eFieldSource.Ration, "Custom07_Name", False, True, True, False, False, eFieldType.eString, 50, "-", "UOM")
        eFieldDefs(71) = New iFieldDef(eFieldSource.Ration, "Custom07_UOM", False, True, True, True, False, eFieldType.eString, 50, "-", "UOM")
        eFieldDefs(72) = New iFieldDef(eFieldSource.Ration, "Custom08_Name", False, True, True, False, False, eFieldType.eString, 50, "-", "UOM")
        eFieldDefs(73) = New iFieldDef(eFieldSource.Ration, "Custom08_UOM", False, True, True, True, False, eFieldType.eString, 50, "-", "UOM")
        eFieldDefs(74) = New iFieldDef(eFieldSource.Ration, "Custom09_Name", False, True, True, False, False, eFieldType.eString, 50, "-", "UOM")
        eFieldDefs(75) = New iFieldDef(eFieldSource.Ration, "Custom09_UOM", False, True, True, True, False, eFieldType.eString, 50, "-", "UOM")
        eFieldDefs(76) = New iFieldDef(eFieldSource.Ration, "Custom10_Name", False, True, True, False, False, eFieldType.eString, 50, "-", "UOM")
        ' Custom10_UOM at index 77 closes the Ration block, and index 78 opens Feed. An eleventh
        ' slot pair would need two new indices here and a shift of every row from 78 onward,
        ' including the hand-kept trailing numbers in the Feed block.
        eFieldDefs(77) = New iFieldDef(eFieldSource.Ration, "Custom10_UOM", False, True, True, True, False, eFieldType.eString, 50, "-", "UOM")

        ' Feed rows, 78 to 241: identity and bookkeeping rows to 91, nutrient rows from 92, custom
        ' value rows from 232. RationID, MixID, FeedSource, FeedRef, FeedName, FeedType,
        ' FeedClass, ClientRef, MillRef, Stocked, CostUOM and CostAmt repeat names that appear at
        ' lower indices under Mix or Ration, so read them with eFieldSource.Feed.
        eFieldDefs(78) = New iFieldDef(eFieldSource.Feed, "RationID", False, False, False, False, False, eFieldType.eInteger, 0, "-", "Code")               '78
        ' MixID under Feed matches Mix row 11 in every setting but source, so the unfiltered
        ' lookup returns row 11 and this row needs eFieldSource.Feed.
        eFieldDefs(79) = New iFieldDef(eFieldSource.Feed, "MixID", False, False, False, False, False, eFieldType.eInteger, 0, "-", "Code")                  '79
        ' FeedID occurs only under Feed. Of the three Code rows from 78 to 80, it is the one that
        ' Item finds without a source filter.
        eFieldDefs(80) = New iFieldDef(eFieldSource.Feed, "FeedID", False, False, False, False, False, eFieldType.eInteger, 0, "-", "Code")                 '80
        ' FeedOrder sets every flag False like the ID rows, but it stops at the places count and
        ' so takes the default label instead of Code.
        eFieldDefs(81) = New iFieldDef(eFieldSource.Feed, "FeedOrder", False, False, False, False, False, eFieldType.eInteger, 0)                           '81
        ' FeedMixed is the only Boolean row with flags F,F,F,F,T. The other Boolean rows either
        ' set the second and third flags True or set all five False.
        eFieldDefs(82) = New iFieldDef(eFieldSource.Feed, "FeedMixed", False, False, False, False, True, eFieldType.eBoolean, 1)                            '82
        ' On Feed, FeedSource has only the fourth flag True. Its size of 10 and label Source are
        ' the same as Mix row 13.
        eFieldDefs(83) = New iFieldDef(eFieldSource.Feed, "FeedSource", False, False, False, True, False, eFieldType.eString, 10, "-", "Source")           '83
        eFieldDefs(84) = New iFieldDef(eFieldSource.Feed, "FeedRef", False, False, False, False, False, eFieldType.eString, 50)                             '84
        ' FeedName under Feed is F,F,F,T,F against F,T,T,F,F on Mix row 15. Every one of the first
        ' four flags differs between the two.
        eFieldDefs(85) = New iFieldDef(eFieldSource.Feed, "FeedName", False, False, False, True, False, eFieldType.eString, 100)                            '85
        eFieldDefs(86) = New iFieldDef(eFieldSource.Feed, "FeedType", False, False, False, True, True, eFieldType.eString, 50)                              '86
        eFieldDefs(87) = New iFieldDef(eFieldSource.Feed, "FeedClass", False, False, False, True, True, eFieldType.eString, 50)                             '87
        ' ClientRef and MillRef under Feed carry the labels Client and Mill, the only copies of
        ' these names with a label. Reaching them needs eFieldSource.Feed, because the unfiltered
        ' lookup returns Mix row 18 or 19.
        eFieldDefs(88) = New iFieldDef(eFieldSource.Feed, "ClientRef", False, False, False, False, False, eFieldType.eString, 50, "-", "Client")           '88
        eFieldDefs(89) = New iFieldDef(eFieldSource.Feed, "MillRef", False, False, False, False, False, eFieldType.eString, 50, "-", "Mill")                '89
        ' Stocked under Feed sets all five flags False, while Mix row 24 sets the second and third
        ' True.
        eFieldDefs(90) = New iFieldDef(eFieldSource.Feed, "Stocked", False, False, False, False, False, eFieldType.eBoolean, 1)                             '90
        ' MixRef exists only under Feed and is found without a source filter. It shares settings
        ' with FeedRef at row 84: all flags False, string 50.
        eFieldDefs(91) = New iFieldDef(eFieldSource.Feed, "MixRef", False, False, False, False, False, eFieldType.eString, 50)                              '91
        ' Order inside one source changes no lookup result, since each name occurs once per
        ' source. Labels are not unique even within Feed: NDFAmt and NDFPct both carry NDF, DMAmt
        ' and DMPct both carry DM, AsFedCon and DMCon both carry Con, and RDPUreaAmt and
        ' RDPUreaPct both carry NPN. Key by FieldName, never by label.
        eFieldDefs(92) = New iFieldDef(eFieldSource.Feed, "AcetateAmt", True, True, True, False, True, eFieldType.eDecimal, 2, "molar", "Acetate")          '92
        ' Pct-suffixed Feed rows use several units: pctdm, pct, pctfattyacid, pctfat, pctndf,
        ' pctnfc, pctcp, pctstarch and pctasfed. The suffix alone therefore does not fix the unit.
        ' ADFPct and ADICPPct use pctdm with 2 places.
        eFieldDefs(93) = New iFieldDef(eFieldSource.Feed, "ADFPct", False, True, True, False, True, eFieldType.eDecimal, 2, "pctdm", "ADF")                 '93
        eFieldDefs(94) = New iFieldDef(eFieldSource.Feed, "ADICPPct", False, True, True, False, True, eFieldType.eDecimal, 2, "pctdm", "ADICP")             '94
        ' Rat-suffixed rows carry ppb, ppm, mg/kg, g/kg, kiu/kg or iu/kg, with 0 or 2 places.
        ' AftRat is ppb with 0 places, and its Con, Tot and Dif rows keep 0 places.
        eFieldDefs(95) = New iFieldDef(eFieldSource.Feed, "AftRat", False, True, True, False, True, eFieldType.eDecimal, 0, "ppb", "Aft")                    '95
        ' Each of the ten amino-acid stems Arg, His, Ile, Leu, Lys, Met, Phe, Thr, Trp and Val has
        ' an F1 and an F2 row with 4 places and no unit or label. These sit beside its Pct row,
        ' which has 3 places in pctdm. Keep the three rows together for each stem.
        eFieldDefs(96) = New iFieldDef(eFieldSource.Feed, "ArgF1", False, False, False, False, True, eFieldType.eDecimal, 4)                                 '96
        ' ArgF2 repeats ArgF1 exactly: flags F,F,F,F,T and 4 places. Only the digit in the name
        ' separates the two rows.
        eFieldDefs(97) = New iFieldDef(eFieldSource.Feed, "ArgF2", False, False, False, False, True, eFieldType.eDecimal, 4)                                 '97
        ' ArgPct has the first flag True and 3 places in pctdm. The matching rows elsewhere change
        ' both: ArgCon at 246 has 2 places in pctmp, while ArgReq, ArgTot and ArgDif have 0 places
        ' in g.
        eFieldDefs(98) = New iFieldDef(eFieldSource.Feed, "ArgPct", True, True, True, False, True, eFieldType.eDecimal, 3, "pctdm", "Arg")                  '98
        ' AsFedAmt is 4 places in kg, as is its total AsFedTot at 400. The stem has no Con, Req or
        ' Dif row, so building AsFedReq or AsFedDif finds nothing.
        eFieldDefs(99) = New iFieldDef(eFieldSource.Feed, "AsFedAmt", False, True, True, False, True, eFieldType.eDecimal, 4, "kg", "AsFed")                 '99
        ' AsFedCon lives under Feed despite its Con suffix, and the Con source has no row of this
        ' name. Item("AsFedCon", eFieldSource.Con) therefore returns Nothing. This row and DMCon
        ' at 133 are the only rows with flags T,F,F,F,T.
        eFieldDefs(100) = New iFieldDef(eFieldSource.Feed, "AsFedCon", True, False, False, False, True, eFieldType.eDecimal, 2, "pct", "Con")                '100
        eFieldDefs(101) = New iFieldDef(eFieldSource.Feed, "AshPct", False, True, True, False, True, eFieldType.eDecimal, 2, "pctdm", "Ash")                '101
        ' BiotinRat is mg/kg with 0 places. BiotinCon keeps that unit and places count, while
        ' BiotinTot switches to mg.
        eFieldDefs(102) = New iFieldDef(eFieldSource.Feed, "BiotinRat", False, True, True, False, True, eFieldType.eDecimal, 0, "mg/kg", "Biotin")           '102
        ' ButyrateAmt, like AcetateAmt and PropionateAmt, is in molar. The Con row uses pctmolar
        ' and the Tot row kg, so each source holds the same stem in a different unit.
        eFieldDefs(103) = New iFieldDef(eFieldSource.Feed, "ButyrateAmt", True, True, True, False, True, eFieldType.eDecimal, 2, "molar", "Butyrate")       '103
        ' The eight fatty-acid rows C120Pct to C183Pct share flags F,T,T,F,T, 2 places and unit
        ' pctfattyacid, and each label is its name without Pct. The Con rows keep unit and label,
        ' and the Tot rows switch to g.
        eFieldDefs(104) = New iFieldDef(eFieldSource.Feed, "C120Pct", False, True, True, False, True, eFieldType.eDecimal, 2, "pctfattyacid", "C120")       '104
        eFieldDefs(105) = New iFieldDef(eFieldSource.Feed, "C140Pct", False, True, True, False, True, eFieldType.eDecimal, 2, "pctfattyacid", "C140")       '105
        eFieldDefs(106) = New iFieldDef(eFieldSource.Feed, "C160Pct", False, True, True, False, True, eFieldType.eDecimal, 2, "pctfattyacid", "C160")       '106
        eFieldDefs(107) = New iFieldDef(eFieldSource.Feed, "C161Pct", False, True, True, False, True, eFieldType.eDecimal, 2, "pctfattyacid", "C161")       '107
        eFieldDefs(108) = New iFieldDef(eFieldSource.Feed, "C180Pct", False, True, True, False, True, eFieldType.eDecimal, 2, "pctfattyacid", "C180")       '108
        eFieldDefs(109) = New iFieldDef(eFieldSource.Feed, "C181Pct", False, True, True, False, True, eFieldType.eDecimal, 2, "pctfattyacid", "C181")       '109
        eFieldDefs(110) = New iFieldDef(eFieldSource.Feed, "C182Pct", False, True, True, False, True, eFieldType.eDecimal, 2, "pctfattyacid", "C182")       '110
        eFieldDefs(111) = New iFieldDef(eFieldSource.Feed, "C183Pct", False, True, True, False, True, eFieldType.eDecimal, 2, "pctfattyacid", "C183")       '111
        ' CaPct is pctdm with 2 places, repeated by CaCon. The Req, Tot and Dif rows for Ca all
        ' use g.
        eFieldDefs(112) = New iFieldDef(eFieldSource.Feed, "CaPct", False, True, True, False, True, eFieldType.eDecimal, 2, "pctdm", "Ca")                  '112
        eFieldDefs(113) = New iFieldDef(eFieldSource.Feed, "CaroteneRat", False, True, True, False, True, eFieldType.eDecimal, 0, "mg/kg", "Carotene")      '113
        ' CholineRat and NiacinRat are the two Rat rows in g/kg. Their totals are in g, while the
        ' other vitamin totals such as BiotinTot are in mg.
        eFieldDefs(114) = New iFieldDef(eFieldSource.Feed, "CholineRat", False, True, True, False, True, eFieldType.eDecimal, 0, "g/kg", "Choline")         '114
        eFieldDefs(115) = New iFieldDef(eFieldSource.Feed, "ClPct", False, True, True, False, True, eFieldType.eDecimal, 2, "pctdm", "Cl")                  '115
        ' CoRat is ppm with 2 places, whereas CuRat, FeRat, MnRat and ZnRat use 0 places in ppm.
        eFieldDefs(116) = New iFieldDef(eFieldSource.Feed, "CoRat", False, True, True, False, True, eFieldType.eDecimal, 2, "ppm", "Co")                    '116
        ' CostUOM is the only string row among the nutrient rows 92 to 231. Each of the others is
        ' a decimal, apart from the Boolean Purchase.
        eFieldDefs(117) = New iFieldDef(eFieldSource.Feed, "CostUOM", False, True, True, True, True, eFieldType.eString, 50, "-", "CostUOM")               '117
        ' CostAmt here has the first flag True, unit "$" and label BulkCost. Its Mix twin at 26
        ' has none of these, which is why the unfiltered lookup gives a different row.
        eFieldDefs(118) = New iFieldDef(eFieldSource.Feed, "CostAmt", True, True, True, False, True, eFieldType.eDecimal, 4, "$", "BulkCost")               '118
        ' CostAsFed through CostSugar, other than CostPurchase, share flags T,F,T,F,T, 3 places
        ' and unit "$/kg". They stop at the unit, so each takes the default label.
        eFieldDefs(119) = New iFieldDef(eFieldSource.Feed, "CostAsFed", True, False, True, False, True, eFieldType.eDecimal, 3, "$/kg")                     '119
        eFieldDefs(120) = New iFieldDef(eFieldSource.Feed, "CostCP", True, False, True, False, True, eFieldType.eDecimal, 3, "$/kg")                        '120
        eFieldDefs(121) = New iFieldDef(eFieldSource.Feed, "CostDM", True, False, True, False, True, eFieldType.eDecimal, 3, "$/kg")                        '121
        eFieldDefs(122) = New iFieldDef(eFieldSource.Feed, "CostLys", True, False, True, False, True, eFieldType.eDecimal, 3, "$/kg")                       '122
        eFieldDefs(123) = New iFieldDef(eFieldSource.Feed, "CostMet", True, False, True, False, True, eFieldType.eDecimal, 3, "$/kg")                       '123
        eFieldDefs(124) = New iFieldDef(eFieldSource.Feed, "CostNDF", True, False, True, False, True, eFieldType.eDecimal, 3, "$/kg")                       '124
        eFieldDefs(125) = New iFieldDef(eFieldSource.Feed, "CostNel", True, False, True, False, True, eFieldType.eDecimal, 3, "$/kg")                       '125
        ' CostPurchase differs from its Cost neighbours: its second flag is True and its unit is
        ' "$" rather than "$/kg". Its total is CostPurchaseTot at 421.
        eFieldDefs(126) = New iFieldDef(eFieldSource.Feed, "CostPurchase", True, True, True, False, True, eFieldType.eDecimal, 3, "$")                      '126
        eFieldDefs(127) = New iFieldDef(eFieldSource.Feed, "CostStarch", True, False, True, False, True, eFieldType.eDecimal, 3, "$/kg")                    '127
        eFieldDefs(128) = New iFieldDef(eFieldSource.Feed, "CostSugar", True, False, True, False, True, eFieldType.eDecimal, 3, "$/kg")                     '128
        eFieldDefs(129) = New iFieldDef(eFieldSource.Feed, "CPPct", False, True, True, False, True, eFieldType.eDecimal, 2, "pctdm", "CP")                  '129
        ' CuRat has 0 places in ppm, while CuCon at 264 has 2 places in the same unit. Fe, Mn and
        ' Zn follow the same split between Feed and Con.
        eFieldDefs(130) = New iFieldDef(eFieldSource.Feed, "CuRat", False, True, True, False, True, eFieldType.eDecimal, 0, "ppm", "Cu")                     '130
        ' DMAmt and DMPct both carry label DM. Tot holds them as DMAmtTot and DMPctTot, so a name
        ' built as stem plus Tot, DMTot, finds nothing. Req and Dif use DMReq and DMDif.
        eFieldDefs(131) = New iFieldDef(eFieldSource.Feed, "DMAmt", False, True, True, False, True, eFieldType.eDecimal, 4, "kg", "DM")                      '131
        eFieldDefs(132) = New iFieldDef(eFieldSource.Feed, "DMPct", False, True, True, False, True, eFieldType.eDecimal, 2, "pct", "DM")                     '132
        ' DMCon, like AsFedCon, is a Feed row despite its suffix, and no Con row carries this
        ' name. Its flags T,F,F,F,T match only AsFedCon.
        eFieldDefs(133) = New iFieldDef(eFieldSource.Feed, "DMCon", True, False, False, False, True, eFieldType.eDecimal, 2, "pct", "Con")                  '133
        eFieldDefs(134) = New iFieldDef(eFieldSource.Feed, "DonRat", False, True, True, False, True, eFieldType.eDecimal, 0, "ppb", "Don")                  '134
        eFieldDefs(135) = New iFieldDef(eFieldSource.Feed, "FatPct", False, True, True, False, True, eFieldType.eDecimal, 2, "pctdm", "Fat")                '135
        eFieldDefs(136) = New iFieldDef(eFieldSource.Feed, "FatOPct", True, True, True, False, True, eFieldType.eDecimal, 2, "pctfattyacid", "FatO")        '136
        ' FatSPct is labelled FatSat, not FatS, and FatSCon and FatSTot keep that label. A label
        ' cannot be rebuilt from the field name.
        eFieldDefs(137) = New iFieldDef(eFieldSource.Feed, "FatSPct", True, True, True, False, True, eFieldType.eDecimal, 2, "pctfattyacid", "FatSat")      '137
        eFieldDefs(138) = New iFieldDef(eFieldSource.Feed, "FatUPct", True, True, True, False, True, eFieldType.eDecimal, 2, "pctfattyacid", "FatU")        '138
        eFieldDefs(139) = New iFieldDef(eFieldSource.Feed, "FattyAcidPct", False, True, True, False, True, eFieldType.eDecimal, 2, "pctfat", "FattyAcid")   '139
        ' FattyAcidDigPct has no Con, Req or Dif row. Its total, FattyAcidDigTot at 432, is in
        ' pctfat rather than a mass unit.
        eFieldDefs(140) = New iFieldDef(eFieldSource.Feed, "FattyAcidDigPct", False, True, True, False, True, eFieldType.eDecimal, 2, "pctfattyacid", "FattyAcidDig") ' 140
        eFieldDefs(141) = New iFieldDef(eFieldSource.Feed, "FeRat", False, True, True, False, True, eFieldType.eDecimal, 0, "ppm", "Fe")                    '141
        eFieldDefs(142) = New iFieldDef(eFieldSource.Feed, "FolicAcidRat", False, True, True, False, True, eFieldType.eDecimal, 0, "mg/kg", "FolicAcid")     '142
        eFieldDefs(143) = New iFieldDef(eFieldSource.Feed, "FumRat", False, True, True, False, True, eFieldType.eDecimal, 0, "ppb", "Fum")                  '143
        ' GlucoseAmt is in kg, but GlucoseCon is pctdm. GlucoseReq, GlucoseTot and GlucoseDif
        ' return to kg.
        eFieldDefs(144) = New iFieldDef(eFieldSource.Feed, "GlucoseAmt", True, True, True, False, True, eFieldType.eDecimal, 2, "kg", "Glucose")            '144
        eFieldDefs(145) = New iFieldDef(eFieldSource.Feed, "HisF1", False, False, False, False, True, eFieldType.eDecimal, 4)                                '145
        eFieldDefs(146) = New iFieldDef(eFieldSource.Feed, "HisF2", False, False, False, False, True, eFieldType.eDecimal, 4)                                '146
        eFieldDefs(147) = New iFieldDef(eFieldSource.Feed, "HisPct", True, True, True, False, True, eFieldType.eDecimal, 3, "pctdm", "His")                '147
        eFieldDefs(148) = New iFieldDef(eFieldSource.Feed, "IRat", False, True, True, False, True, eFieldType.eDecimal, 2, "ppm", "I")                      '148
        eFieldDefs(149) = New iFieldDef(eFieldSource.Feed, "IleF1", False, False, False, False, True, eFieldType.eDecimal, 4)                               '149
        eFieldDefs(150) = New iFieldDef(eFieldSource.Feed, "IleF2", False, False, False, False, True, eFieldType.eDecimal, 4)                               '150
        eFieldDefs(151) = New iFieldDef(eFieldSource.Feed, "IlePct", True, True, True, False, True, eFieldType.eDecimal, 3, "pctdm", "Ile")                '151
        ' ISOAmt is in molar like the Acetate, Butyrate and Propionate rows, but ISOCon at 278 is
        ' pctdm rather than pctmolar, and ISOTot is kg.
        eFieldDefs(152) = New iFieldDef(eFieldSource.Feed, "ISOAmt", True, True, True, False, True, eFieldType.eDecimal, 2, "molar", "ISO")                 '152
        eFieldDefs(153) = New iFieldDef(eFieldSource.Feed, "KPct", False, True, True, False, True, eFieldType.eDecimal, 2, "pctdm", "K")                   '153
        eFieldDefs(154) = New iFieldDef(eFieldSource.Feed, "LeuF1", False, False, False, False, True, eFieldType.eDecimal, 4)                               '154
        eFieldDefs(155) = New iFieldDef(eFieldSource.Feed, "LeuF2", False, False, False, False, True, eFieldType.eDecimal, 4)                               '155
        eFieldDefs(156) = New iFieldDef(eFieldSource.Feed, "LeuPct", True, True, True, False, True, eFieldType.eDecimal, 3, "pctdm", "Leu")                '156
        eFieldDefs(157) = New iFieldDef(eFieldSource.Feed, "LigninPct", False, True, True, False, True, eFieldType.eDecimal, 2, "pctdm", "Lignin")         '157
        ' LimitAmt sets all five flags False and carries 4 places in pctdm despite its Amt suffix.
        ' No other source has a Limit row.
        eFieldDefs(158) = New iFieldDef(eFieldSource.Feed, "LimitAmt", False, False, False, False, False, eFieldType.eDecimal, 4, "pctdm", "Limit")        '158
        eFieldDefs(159) = New iFieldDef(eFieldSource.Feed, "LysF1", False, False, False, False, True, eFieldType.eDecimal, 4)                                '159
        eFieldDefs(160) = New iFieldDef(eFieldSource.Feed, "LysF2", False, False, False, False, True, eFieldType.eDecimal, 4)                                '160
        eFieldDefs(161) = New iFieldDef(eFieldSource.Feed, "LysPct", True, True, True, False, True, eFieldType.eDecimal, 3, "pctdm", "Lys")                '161
        ' McrbCPAmt and MPAmt are the only rows with flags F,F,T,F,F, both 0 places in g. McrbCP
        ' has a Tot row only, while MP also has Req and Dif rows.
        eFieldDefs(162) = New iFieldDef(eFieldSource.Feed, "McrbCPAmt", False, False, True, False, False, eFieldType.eDecimal, 0, "g", "McrbCP")            '162
        ' MEEnr uses mcal, while NelEnr, NemEnr and NegEnr use mcal/kg. MECon switches to mcal/kg,
        ' and MEReq, METot and MEDif are in mcal.
        eFieldDefs(163) = New iFieldDef(eFieldSource.Feed, "MEEnr", True, True, True, False, True, eFieldType.eDecimal, 2, "mcal", "ME")                    '163
        eFieldDefs(164) = New iFieldDef(eFieldSource.Feed, "MetF1", False, False, False, False, True, eFieldType.eDecimal, 4)                               '164
        eFieldDefs(165) = New iFieldDef(eFieldSource.Feed, "MetF2", False, False, False, False, True, eFieldType.eDecimal, 4)                               '165
        eFieldDefs(166) = New iFieldDef(eFieldSource.Feed, "MetPct", True, True, True, False, True, eFieldType.eDecimal, 3, "pctdm", "Met")                '166
        eFieldDefs(167) = New iFieldDef(eFieldSource.Feed, "MgPct", False, True, True, False, True, eFieldType.eDecimal, 2, "pctdm", "Mg")                 '167
        eFieldDefs(168) = New iFieldDef(eFieldSource.Feed, "MnRat", False, True, True, False, True, eFieldType.eDecimal, 0, "ppm", "Mn")                    '168
        eFieldDefs(169) = New iFieldDef(eFieldSource.Feed, "MPAmt", False, False, True, False, False, eFieldType.eDecimal, 0, "g", "MP")                    '169
        eFieldDefs(170) = New iFieldDef(eFieldSource.Feed, "NaPct", False, True, True, False, True, eFieldType.eDecimal, 2, "pctdm", "Na")                 '170
        ' NDFAmt, kg with flags T,F,T,F,T, and NDFPct, pctdm with F,T,T,F,T, share label NDF. Only
        ' FieldName separates them.
        eFieldDefs(171) = New iFieldDef(eFieldSource.Feed, "NDFAmt", True, False, True, False, True, eFieldType.eDecimal, 2, "kg", "NDF")                   '171
        eFieldDefs(172) = New iFieldDef(eFieldSource.Feed, "NDFPct", False, True, True, False, True, eFieldType.eDecimal, 2, "pctdm", "NDF")               '172
        eFieldDefs(173) = New iFieldDef(eFieldSource.Feed, "NDFDigAmt", True, False, True, False, True, eFieldType.eDecimal, 2, "kg", "NDFDig")             '173
        eFieldDefs(174) = New iFieldDef(eFieldSource.Feed, "NDFDigPct", True, True, True, False, True, eFieldType.eDecimal, 2, "pctndf", "NDFDig")         '174
        eFieldDefs(175) = New iFieldDef(eFieldSource.Feed, "NDFEffPct", True, True, True, False, True, eFieldType.eDecimal, 2, "pctndf", "NDFEff")         '175
        ' The four NDF bin rows 176 to 179 are pctndf here. Their Con rows at 291 to 294 are pctdm
        ' and their Tot rows are kg, so the same bin changes unit across sources.
        eFieldDefs(176) = New iFieldDef(eFieldSource.Feed, "NDF00to01Pct", False, True, True, False, True, eFieldType.eDecimal, 2, "pctndf", "NDF00to01")   '176
        eFieldDefs(177) = New iFieldDef(eFieldSource.Feed, "NDF01to08Pct", False, True, True, False, True, eFieldType.eDecimal, 2, "pctndf", "NDF01to08")   '177
        eFieldDefs(178) = New iFieldDef(eFieldSource.Feed, "NDF08to19Pct", False, True, True, False, True, eFieldType.eDecimal, 2, "pctndf", "NDF08to19")   '178
        eFieldDefs(179) = New iFieldDef(eFieldSource.Feed, "NDF19to99Pct", False, True, True, False, True, eFieldType.eDecimal, 2, "pctndf", "NDF19to99")   '179
        eFieldDefs(180) = New iFieldDef(eFieldSource.Feed, "NDICPPct", False, True, True, False, True, eFieldType.eDecimal, 2, "pctdm", "NDICP")           '180
        ' The three Enr rows for Nel, Nem and Neg share flags T,T,T,F,T and 2 places. Con lists
        ' them as Neg, Nel, Nem, a different order, which changes nothing for lookups.
        eFieldDefs(181) = New iFieldDef(eFieldSource.Feed, "NelEnr", True, True, True, False, True, eFieldType.eDecimal, 2, "mcal/kg", "Nel")               '181
        eFieldDefs(182) = New iFieldDef(eFieldSource.Feed, "NemEnr", True, True, True, False, True, eFieldType.eDecimal, 2, "mcal/kg", "Nem")               '182
        eFieldDefs(183) = New iFieldDef(eFieldSource.Feed, "NegEnr", True, True, True, False, True, eFieldType.eDecimal, 2, "mcal/kg", "Neg")               '183
        eFieldDefs(184) = New iFieldDef(eFieldSource.Feed, "NFCAmt", True, False, True, False, True, eFieldType.eDecimal, 2, "kg", "NFC")                    '184
        eFieldDefs(185) = New iFieldDef(eFieldSource.Feed, "NFCPct", True, True, True, False, True, eFieldType.eDecimal, 2, "pctdm", "NFC")                 '185
        ' NFCDigPct has 4 places in pctnfc. NFCDigCon drops to 2 places, and NFCDigTot is kg.
        eFieldDefs(186) = New iFieldDef(eFieldSource.Feed, "NFCDigPct", True, True, True, False, True, eFieldType.eDecimal, 4, "pctnfc", "NFCDig")         '186
        eFieldDefs(187) = New iFieldDef(eFieldSource.Feed, "NiacinRat", False, True, True, False, True, eFieldType.eDecimal, 0, "g/kg", "Niacin")           '187
        eFieldDefs(188) = New iFieldDef(eFieldSource.Feed, "OchRat", False, True, True, False, True, eFieldType.eDecimal, 0, "ppb", "Och")                  '188
        ' OmegaPct has 4 places in pctfattyacid. OmegaCon keeps 4 places, and OmegaTot keeps 4
        ' places in g.
        eFieldDefs(189) = New iFieldDef(eFieldSource.Feed, "OmegaPct", False, True, True, False, True, eFieldType.eDecimal, 4, "pctfattyacid", "Omega")     '189
        ' PrFact appears only under Feed. It has 2 places, no unit or label, and no row of the
        ' same stem elsewhere.
        eFieldDefs(190) = New iFieldDef(eFieldSource.Feed, "PrFact", False, True, True, False, True, eFieldType.eDecimal, 2)                                '190
        eFieldDefs(191) = New iFieldDef(eFieldSource.Feed, "PheF1", False, False, False, False, True, eFieldType.eDecimal, 4)                               '191
        eFieldDefs(192) = New iFieldDef(eFieldSource.Feed, "PheF2", False, False, False, False, True, eFieldType.eDecimal, 4)                               '192
        eFieldDefs(193) = New iFieldDef(eFieldSource.Feed, "PhePct", True, True, True, False, True, eFieldType.eDecimal, 3, "pctdm", "Phe")                '193
        eFieldDefs(194) = New iFieldDef(eFieldSource.Feed, "PPct", False, True, True, False, True, eFieldType.eDecimal, 2, "pctdm", "P")                   '194
        eFieldDefs(195) = New iFieldDef(eFieldSource.Feed, "PropionateAmt", True, True, True, False, True, eFieldType.eDecimal, 2, "molar", "Propionate")   '195
        eFieldDefs(196) = New iFieldDef(eFieldSource.Feed, "ProteinDigPct", False, True, True, False, True, eFieldType.eDecimal, 2, "pct", "ProteinDig")     '196
        ' Purchase is a Boolean with label Purch and flags F,T,T,F,T, the same flags as the three
        ' Ration Boolean rows.
        eFieldDefs(197) = New iFieldDef(eFieldSource.Feed, "Purchase", False, True, True, False, True, eFieldType.eBoolean, 1, "-", "Purch")               '197
        eFieldDefs(198) = New iFieldDef(eFieldSource.Feed, "RDPPct", False, True, True, False, True, eFieldType.eDecimal, 2, "pctcp", "RDP")               '198
        ' RDPUreaAmt, 0 places in g, and RDPUreaPct, 0 places in pctcp, are both labelled NPN. The
        ' Con and Tot rows for this stem are labelled RDPUrea instead, and RDPUreaCon has 2
        ' places.
        eFieldDefs(199) = New iFieldDef(eFieldSource.Feed, "RDPUreaAmt", True, False, True, False, True, eFieldType.eDecimal, 0, "g", "NPN")                '199
        eFieldDefs(200) = New iFieldDef(eFieldSource.Feed, "RDPUreaPct", False, True, True, False, True, eFieldType.eDecimal, 0, "pctcp", "NPN")            '200
        ' RDPAmt has flags T,F,T,F,T in kg, while RDPPct at 198 sits before the two RDPUrea rows.
        eFieldDefs(201) = New iFieldDef(eFieldSource.Feed, "RDPAmt", True, False, True, False, True, eFieldType.eDecimal, 2, "kg", "RDP")                   '201
        eFieldDefs(202) = New iFieldDef(eFieldSource.Feed, "RUPPct", False, True, True, False, True, eFieldType.eDecimal, 2, "pctcp", "RUP")               '202
        ' RUPDigPct is pctcp, and the stem has no Con, Req or Dif row. Its total RUPDigTot is in
        ' kg.
        eFieldDefs(203) = New iFieldDef(eFieldSource.Feed, "RUPDigPct", False, True, True, False, True, eFieldType.eDecimal, 2, "pctcp", "RUPDig")          '203
        eFieldDefs(204) = New iFieldDef(eFieldSource.Feed, "SPct", False, True, True, False, True, eFieldType.eDecimal, 2, "pctdm", "S")                   '204
        eFieldDefs(205) = New iFieldDef(eFieldSource.Feed, "SeRat", False, True, True, False, True, eFieldType.eDecimal, 2, "ppm", "Se")                    '205
        eFieldDefs(206) = New iFieldDef(eFieldSource.Feed, "SIPPct", False, True, True, False, True, eFieldType.eDecimal, 2, "pctcp", "SIP")                '206
        eFieldDefs(207) = New iFieldDef(eFieldSource.Feed, "SolNDPct", False, True, True, False, True, eFieldType.eDecimal, 2, "pctdm", "SolND")           '207
        ' StarchAmt and StarchDegAmt use flags T,F,T,F,T in kg. Their Pct counterparts use
        ' F,T,T,F,T with pctdm or pctstarch.
        eFieldDefs(208) = New iFieldDef(eFieldSource.Feed, "StarchAmt", True, False, True, False, True, eFieldType.eDecimal, 2, "kg", "Starch")            '208
        eFieldDefs(209) = New iFieldDef(eFieldSource.Feed, "StarchPct", False, True, True, False, True, eFieldType.eDecimal, 2, "pctdm", "Starch")         '209
        eFieldDefs(210) = New iFieldDef(eFieldSource.Feed, "StarchDegAmt", True, False, True, False, True, eFieldType.eDecimal, 2, "kg", "StarchDeg")       '210
        eFieldDefs(211) = New iFieldDef(eFieldSource.Feed, "StarchDegPct", False, True, True, False, True, eFieldType.eDecimal, 2, "pctstarch", "StarchDeg") '211
        eFieldDefs(212) = New iFieldDef(eFieldSource.Feed, "StarchDigPct", False, True, True, False, True, eFieldType.eDecimal, 2, "pctstarch", "StarchDig") '212
        ' Feed custom values are named Custom01 to Custom10 with no source suffix, unlike the Con,
        ' Req, Tot and Dif slots. A name built from a stem plus a suffix will not find these.
        eFieldDefs(213) = New iFieldDef(eFieldSource.Feed, "SugarPct", False, True, True, False, True, eFieldType.eDecimal, 2, "pctdm", "Sugar")          '213
        eFieldDefs(214) = New iFieldDef(eFieldSource.Feed, "T2Rat", False, True, True, False, True, eFieldType.eDecimal, 0, "ppb", "T2")                    '214
        ' TDNPct has the first flag True and unit pct. TDNCon keeps pct, and TDNTot switches to
        ' kg.
        eFieldDefs(215) = New iFieldDef(eFieldSource.Feed, "TDNPct", True, True, True, False, True, eFieldType.eDecimal, 2, "pct", "TDN")                   '215
        eFieldDefs(216) = New iFieldDef(eFieldSource.Feed, "ThrF1", False, False, False, False, True, eFieldType.eDecimal, 4)                                '216
        eFieldDefs(217) = New iFieldDef(eFieldSource.Feed, "ThrF2", False, False, False, False, True, eFieldType.eDecimal, 4)                                '217
        eFieldDefs(218) = New iFieldDef(eFieldSource.Feed, "ThrPct", True, True, True, False, True, eFieldType.eDecimal, 3, "pctdm", "Thr")                 '218
        eFieldDefs(219) = New iFieldDef(eFieldSource.Feed, "TrpF1", False, False, False, False, True, eFieldType.eDecimal, 4)                               '219
        eFieldDefs(220) = New iFieldDef(eFieldSource.Feed, "TrpF2", False, False, False, False, True, eFieldType.eDecimal, 4)                               '220
        eFieldDefs(221) = New iFieldDef(eFieldSource.Feed, "TrpPct", True, True, True, False, True, eFieldType.eDecimal, 3, "pctdm", "Trp")                '221
        eFieldDefs(222) = New iFieldDef(eFieldSource.Feed, "ValF1", False, False, False, False, True, eFieldType.eDecimal, 4)                               '222
        eFieldDefs(223) = New iFieldDef(eFieldSource.Feed, "ValF2", False, False, False, False, True, eFieldType.eDecimal, 4)                               '223
        eFieldDefs(224) = New iFieldDef(eFieldSource.Feed, "ValPct", True, True, True, False, True, eFieldType.eDecimal, 3, "pctdm", "Val")                '224
        ' VFAAmt is pctmolar despite its Amt suffix, and VFAPct is pctasfed. No VFA row exists
        ' outside Feed.
        eFieldDefs(225) = New iFieldDef(eFieldSource.Feed, "VFAAmt", True, True, True, False, True, eFieldType.eDecimal, 2, "pctmolar", "VFA")             '225
        eFieldDefs(226) = New iFieldDef(eFieldSource.Feed, "VFAPct", False, True, True, False, True, eFieldType.eDecimal, 2, "pctasfed", "VFA")            '226
        eFieldDefs(227) = New iFieldDef(eFieldSource.Feed, "VitARat", False, True, True, False, True, eFieldType.eDecimal, 2, "kiu/kg", "VitA")             '227
        eFieldDefs(228) = New iFieldDef(eFieldSource.Feed, "VitDRat", False, True, True, False, True, eFieldType.eDecimal, 2, "kiu/kg", "VitD")             '228
        ' VitERat is iu/kg with 0 places, whereas VitARat and VitDRat are kiu/kg with 2 places.
        ' VitECon at 325 uses 1 place.
        eFieldDefs(229) = New iFieldDef(eFieldSource.Feed, "VitERat", False, True, True, False, True, eFieldType.eDecimal, 0, "iu/kg", "VitE")              '229
        eFieldDefs(230) = New iFieldDef(eFieldSource.Feed, "ZarRat", False, True, True, False, True, eFieldType.eDecimal, 0, "ppb", "Zar")                  '230
        ' ZnRat at 231 is the last nutrient row; the ten custom value rows follow at 232.
        eFieldDefs(231) = New iFieldDef(eFieldSource.Feed, "ZnRat", False, True, True, False, True, eFieldType.eDecimal, 0, "ppm", "Zn")                    '231

        ' The ten Feed custom rows share flags F,T,T,F,T, 2 places, unit "-" and label Custom, and
        ' only the name differs. The Con and Dif custom rows set the fifth flag False, while Req
        ' and Tot keep it True.
        eFieldDefs(232) = New iFieldDef(eFieldSource.Feed, "Custom01", False, True, True, False, True, eFieldType.eDecimal, 2, "-", "Custom")
        eFieldDefs(233) = New iFieldDef(eFieldSource.Feed, "Custom02", False, True, True, False, True, eFieldType.eDecimal, 2, "-", "Custom")
        eFieldDefs(234) = New iFieldDef(eFieldSource.Feed, "Custom03", False, True, True, False, True, eFieldType.eDecimal, 2, "-", "Custom")
        eFieldDefs(235) = New iFieldDef(eFieldSource.Feed, "Custom04", False, True, True, False, True, eFieldType.eDecimal, 2, "-", "Custom")
        eFieldDefs(236) = New iFieldDef(eFieldSource.Feed, "Custom05", False, True, True, False, True, eFieldType.eDecimal, 2, "-", "Custom")
        eFieldDefs(237) = New iFieldDef(eFieldSource.Feed, "Custom06", False, True, True, False, True, eFieldType.eDecimal, 2, "-", "Custom")
        eFieldDefs(238) = New iFieldDef(eFieldSource.Feed, "Custom07", False, True, True, False, True, eFieldType.eDecimal, 2, "-", "Custom")
        eFieldDefs(239) = New iFieldDef(eFieldSource.Feed, "Custom08", False, True, True, False, True, eFieldType.eDecimal, 2, "-", "Custom")
        eFieldDefs(240) = New iFieldDef(eFieldSource.Feed, "Custom09", False, True, True, False, True, eFieldType.eDecimal, 2, "-", "Custom")
        eFieldDefs(241) = New iFieldDef(eFieldSource.Feed, "Custom10", False, True, True, False, True, eFieldType.eDecimal, 2, "-", "Custom")

        ' Con rows, 242 to 337, one per nutrient stem with the Con suffix. Most labels repeat the
        ' Feed label of the same stem, but several units differ from that Feed row. Amino acids
        ' are pctmp here against pctdm on Feed, and Acetate, Butyrate and Propionate are pctmolar
        ' here against molar.
        eFieldDefs(242) = New iFieldDef(eFieldSource.Con, "AcetateCon", True, False, True, False, True, eFieldType.eDecimal, 2, "pctmolar", "Acetate")
        ' The computed Con rows use T,F,T,F,F. Three of them, AcetateCon, NDFCon and RUPCon, set
        ' the fifth flag True instead. A new row copied from a neighbour inherits whichever
        ' pattern that neighbour has.
        eFieldDefs(243) = New iFieldDef(eFieldSource.Con, "ADFCon", True, False, True, False, False, eFieldType.eDecimal, 2, "pctdm", "ADF")
        eFieldDefs(244) = New iFieldDef(eFieldSource.Con, "ADICPCon", True, False, True, False, False, eFieldType.eDecimal, 2, "pctdm", "ADICP")
        ' AftCon keeps ppb and 0 places from AftRat, as do the other mycotoxin stems Don, Fum,
        ' Och, T2 and Zar.
        eFieldDefs(245) = New iFieldDef(eFieldSource.Con, "AftCon", True, False, True, False, False, eFieldType.eDecimal, 0, "ppb", "Aft")
        ' ArgCon has 2 places, where ArgPct has 3. The other amino-acid Con rows follow the same
        ' 2-place pattern.
        eFieldDefs(246) = New iFieldDef(eFieldSource.Con, "ArgCon", True, False, True, False, False, eFieldType.eDecimal, 2, "pctmp", "Arg")
        eFieldDefs(247) = New iFieldDef(eFieldSource.Con, "AshCon", True, False, True, False, False, eFieldType.eDecimal, 2, "pctdm", "Ash")
        eFieldDefs(248) = New iFieldDef(eFieldSource.Con, "BiotinCon", True, False, True, False, False, eFieldType.eDecimal, 0, "mg/kg", "Biotin")
        ' ButyrateCon and PropionateCon are pctmolar, but unlike AcetateCon they set the fifth
        ' flag False.
        eFieldDefs(249) = New iFieldDef(eFieldSource.Con, "ButyrateCon", True, False, True, False, False, eFieldType.eDecimal, 2, "pctmolar", "Butyrate")
        eFieldDefs(250) = New iFieldDef(eFieldSource.Con, "C120Con", True, False, True, False, False, eFieldType.eDecimal, 2, "pctfattyacid", "C120")
        eFieldDefs(251) = New iFieldDef(eFieldSource.Con, "C140Con", True, False, True, False, False, eFieldType.eDecimal, 2, "pctfattyacid", "C140")
        eFieldDefs(252) = New iFieldDef(eFieldSource.Con, "C160Con", True, False, True, False, False, eFieldType.eDecimal, 2, "pctfattyacid", "C160")
        eFieldDefs(253) = New iFieldDef(eFieldSource.Con, "C161Con", True, False, True, False, False, eFieldType.eDecimal, 2, "pctfattyacid", "C161")
        eFieldDefs(254) = New iFieldDef(eFieldSource.Con, "C180Con", True, False, True, False, False, eFieldType.eDecimal, 2, "pctfattyacid", "C180")
        eFieldDefs(255) = New iFieldDef(eFieldSource.Con, "C181Con", True, False, True, False, False, eFieldType.eDecimal, 2, "pctfattyacid", "C181")
        eFieldDefs(256) = New iFieldDef(eFieldSource.Con, "C182Con", True, False, True, False, False, eFieldType.eDecimal, 2, "pctfattyacid", "C182")
        eFieldDefs(257) = New iFieldDef(eFieldSource.Con, "C183Con", True, False, True, False, False, eFieldType.eDecimal, 2, "pctfattyacid", "C183")
        eFieldDefs(258) = New iFieldDef(eFieldSource.Con, "CaCon", True, False, True, False, False, eFieldType.eDecimal, 2, "pctdm", "Ca")
        eFieldDefs(259) = New iFieldDef(eFieldSource.Con, "CaroteneCon", True, False, True, False, False, eFieldType.eDecimal, 0, "mg/kg", "Carotene")
        eFieldDefs(260) = New iFieldDef(eFieldSource.Con, "CholineCon", True, False, True, False, False, eFieldType.eDecimal, 0, "g/kg", "Choline")
        eFieldDefs(261) = New iFieldDef(eFieldSource.Con, "ClCon", True, False, True, False, False, eFieldType.eDecimal, 2, "pctdm", "Cl")
        eFieldDefs(262) = New iFieldDef(eFieldSource.Con, "CoCon", True, False, True, False, False, eFieldType.eDecimal, 2, "ppm", "Co")
        ' CPCon is pctdm with 2 places, matching CPPct. CPReq, CPTot and CPDif move to kg.
        eFieldDefs(263) = New iFieldDef(eFieldSource.Con, "CPCon", True, False, True, False, False, eFieldType.eDecimal, 2, "pctdm", "CP")
        ' CuCon has 2 places in ppm where CuRat has 0. FeCon, MnCon and ZnCon follow the same
        ' change.
        eFieldDefs(264) = New iFieldDef(eFieldSource.Con, "CuCon", True, False, True, False, False, eFieldType.eDecimal, 2, "ppm", "Cu")
        eFieldDefs(265) = New iFieldDef(eFieldSource.Con, "DonCon", True, False, True, False, False, eFieldType.eDecimal, 0, "ppb", "Don")
        eFieldDefs(266) = New iFieldDef(eFieldSource.Con, "FatCon", True, False, True, False, False, eFieldType.eDecimal, 2, "pctdm", "Fat")
        eFieldDefs(267) = New iFieldDef(eFieldSource.Con, "FatOCon", True, False, True, False, False, eFieldType.eDecimal, 2, "pctfattyacid", "FatO")
        eFieldDefs(268) = New iFieldDef(eFieldSource.Con, "FatSCon", True, False, True, False, False, eFieldType.eDecimal, 2, "pctfattyacid", "FatSat")
        eFieldDefs(269) = New iFieldDef(eFieldSource.Con, "FatUCon", True, False, True, False, False, eFieldType.eDecimal, 2, "pctfattyacid", "FatU")
        ' FattyAcidCon is pctfat, like FattyAcidPct. There is no FattyAcidDigCon, so that stem's
        ' Con lookup returns Nothing.
        eFieldDefs(270) = New iFieldDef(eFieldSource.Con, "FattyAcidCon", True, False, True, False, False, eFieldType.eDecimal, 2, "pctfat", "FattyAcid")
        eFieldDefs(271) = New iFieldDef(eFieldSource.Con, "FeCon", True, False, True, False, False, eFieldType.eDecimal, 2, "ppm", "Fe")
        eFieldDefs(272) = New iFieldDef(eFieldSource.Con, "FolicAcidCon", True, False, True, False, False, eFieldType.eDecimal, 0, "mg/kg", "FolicAcid")
        eFieldDefs(273) = New iFieldDef(eFieldSource.Con, "FumCon", True, False, True, False, False, eFieldType.eDecimal, 0, "ppb", "Fum")
        ' GlucoseCon is pctdm while GlucoseAmt is kg. A Con value and a Feed value for this stem
        ' are therefore in different units.
        eFieldDefs(274) = New iFieldDef(eFieldSource.Con, "GlucoseCon", True, False, True, False, False, eFieldType.eDecimal, 2, "pctdm", "Glucose")
        eFieldDefs(275) = New iFieldDef(eFieldSource.Con, "HisCon", True, False, True, False, False, eFieldType.eDecimal, 2, "pctmp", "His")
        eFieldDefs(276) = New iFieldDef(eFieldSource.Con, "ICon", True, False, True, False, False, eFieldType.eDecimal, 2, "ppm", "I")
        eFieldDefs(277) = New iFieldDef(eFieldSource.Con, "IleCon", True, False, True, False, False, eFieldType.eDecimal, 2, "pctmp", "Ile")
        ' ISOCon is pctdm, not pctmolar like the three other acid rows in this block.
        eFieldDefs(278) = New iFieldDef(eFieldSource.Con, "ISOCon", True, False, True, False, False, eFieldType.eDecimal, 2, "pctdm", "ISO")
        eFieldDefs(279) = New iFieldDef(eFieldSource.Con, "KCon", True, False, True, False, False, eFieldType.eDecimal, 2, "pctdm", "K")
        eFieldDefs(280) = New iFieldDef(eFieldSource.Con, "LeuCon", True, False, True, False, False, eFieldType.eDecimal, 2, "pctmp", "Leu")
        eFieldDefs(281) = New iFieldDef(eFieldSource.Con, "LigninCon", True, False, True, False, False, eFieldType.eDecimal, 2, "pctdm", "Lignin")
        eFieldDefs(282) = New iFieldDef(eFieldSource.Con, "LysCon", True, False, True, False, False, eFieldType.eDecimal, 2, "pctmp", "Lys")
        ' MECon uses mcal/kg where MEEnr uses mcal, so the Con and Feed rows of ME carry different
        ' unit strings.
        eFieldDefs(283) = New iFieldDef(eFieldSource.Con, "MECon", True, False, True, False, False, eFieldType.eDecimal, 2, "mcal/kg", "ME")
        eFieldDefs(284) = New iFieldDef(eFieldSource.Con, "MetCon", True, False, True, False, False, eFieldType.eDecimal, 2, "pctmp", "Met")
        eFieldDefs(285) = New iFieldDef(eFieldSource.Con, "MgCon", True, False, True, False, False, eFieldType.eDecimal, 2, "pctdm", "Mg")
        eFieldDefs(286) = New iFieldDef(eFieldSource.Con, "MnCon", True, False, True, False, False, eFieldType.eDecimal, 2, "ppm", "Mn")
        eFieldDefs(287) = New iFieldDef(eFieldSource.Con, "NaCon", True, False, True, False, False, eFieldType.eDecimal, 2, "pctdm", "Na")
        ' NDFCon is one of the three Con rows with the fifth flag True. NDFDigCon and NDFEffCon
        ' after it set it False.
        eFieldDefs(288) = New iFieldDef(eFieldSource.Con, "NDFCon", True, False, True, False, True, eFieldType.eDecimal, 2, "pctdm", "NDF")
        eFieldDefs(289) = New iFieldDef(eFieldSource.Con, "NDFDigCon", True, False, True, False, False, eFieldType.eDecimal, 2, "pctndf", "NDFDig")
        eFieldDefs(290) = New iFieldDef(eFieldSource.Con, "NDFEffCon", True, False, True, False, False, eFieldType.eDecimal, 2, "pctndf", "NDFEff")
        ' The four NDF bin rows here are pctdm, whereas the Feed bin rows are pctndf.
        eFieldDefs(291) = New iFieldDef(eFieldSource.Con, "NDF00to01Con", True, False, True, False, False, eFieldType.eDecimal, 2, "pctdm", "NDF00to01")
        eFieldDefs(292) = New iFieldDef(eFieldSource.Con, "NDF01to08Con", True, False, True, False, False, eFieldType.eDecimal, 2, "pctdm", "NDF01to08")
        eFieldDefs(293) = New iFieldDef(eFieldSource.Con, "NDF08to19Con", True, False, True, False, False, eFieldType.eDecimal, 2, "pctdm", "NDF08to19")
        eFieldDefs(294) = New iFieldDef(eFieldSource.Con, "NDF19to99Con", True, False, True, False, False, eFieldType.eDecimal, 2, "pctdm", "NDF19to99")
        eFieldDefs(295) = New iFieldDef(eFieldSource.Con, "NDICPCon", True, False, True, False, False, eFieldType.eDecimal, 2, "pctdm", "NDICP")
        ' NegCon precedes NelCon and NemCon here, whereas Feed lists Nel first.
        eFieldDefs(296) = New iFieldDef(eFieldSource.Con, "NegCon", True, False, True, False, False, eFieldType.eDecimal, 2, "mcal/kg", "Neg")
        eFieldDefs(297) = New iFieldDef(eFieldSource.Con, "NelCon", True, False, True, False, False, eFieldType.eDecimal, 2, "mcal/kg", "Nel")
        eFieldDefs(298) = New iFieldDef(eFieldSource.Con, "NemCon", True, False, True, False, False, eFieldType.eDecimal, 2, "mcal/kg", "Nem")
        eFieldDefs(299) = New iFieldDef(eFieldSource.Con, "NFCCon", True, False, True, False, False, eFieldType.eDecimal, 2, "pctdm", "NFC")
        eFieldDefs(300) = New iFieldDef(eFieldSource.Con, "NFCDigCon", True, False, True, False, False, eFieldType.eDecimal, 2, "pctnfc", "NFCDig")
        eFieldDefs(301) = New iFieldDef(eFieldSource.Con, "NiacinCon", True, False, True, False, False, eFieldType.eDecimal, 0, "g/kg", "Niacin")
        eFieldDefs(302) = New iFieldDef(eFieldSource.Con, "OchCon", True, False, True, False, False, eFieldType.eDecimal, 0, "ppb", "Och")
        ' OmegaCon has 4 places, the most of any computed Con row.
        eFieldDefs(303) = New iFieldDef(eFieldSource.Con, "OmegaCon", True, False, True, False, False, eFieldType.eDecimal, 4, "pctfattyacid", "Omega")
        eFieldDefs(304) = New iFieldDef(eFieldSource.Con, "PCon", True, False, True, False, False, eFieldType.eDecimal, 2, "pctdm", "P")
        eFieldDefs(305) = New iFieldDef(eFieldSource.Con, "PheCon", True, False, True, False, False, eFieldType.eDecimal, 2, "pctmp", "Phe")
        eFieldDefs(306) = New iFieldDef(eFieldSource.Con, "PropionateCon", True, False, True, False, False, eFieldType.eDecimal, 2, "pctmolar", "Propionate")
        eFieldDefs(307) = New iFieldDef(eFieldSource.Con, "RDPCon", True, False, True, False, False, eFieldType.eDecimal, 2, "pctcp", "RDP")
        ' RDPUreaCon has 2 places and label RDPUrea, while the Feed rows of this stem have 0
        ' places and label NPN.
        eFieldDefs(308) = New iFieldDef(eFieldSource.Con, "RDPUreaCon", True, False, True, False, False, eFieldType.eDecimal, 2, "pctcp", "RDPUrea")
        ' RUPCon has the fifth flag True like NDFCon. It has no Req or Dif row.
        eFieldDefs(309) = New iFieldDef(eFieldSource.Con, "RUPCon", True, False, True, False, True, eFieldType.eDecimal, 2, "pctcp", "RUP")
        eFieldDefs(310) = New iFieldDef(eFieldSource.Con, "SCon", True, False, True, False, False, eFieldType.eDecimal, 2, "pctdm", "S")
        eFieldDefs(311) = New iFieldDef(eFieldSource.Con, "SeCon", True, False, True, False, False, eFieldType.eDecimal, 2, "ppm", "Se")
        eFieldDefs(312) = New iFieldDef(eFieldSource.Con, "SIPCon", True, False, True, False, False, eFieldType.eDecimal, 2, "pctcp", "SIP")
        eFieldDefs(313) = New iFieldDef(eFieldSource.Con, "SolNDCon", True, False, True, False, False, eFieldType.eDecimal, 2, "pctdm", "SolND")
        eFieldDefs(314) = New iFieldDef(eFieldSource.Con, "StarchCon", True, False, True, False, False, eFieldType.eDecimal, 2, "pctdm", "Starch")
        eFieldDefs(315) = New iFieldDef(eFieldSource.Con, "StarchDegCon", True, False, True, False, False, eFieldType.eDecimal, 2, "pctstarch", "StarchDeg")
        eFieldDefs(316) = New iFieldDef(eFieldSource.Con, "StarchDigCon", True, False, True, False, False, eFieldType.eDecimal, 2, "pctstarch", "StarchDig")
        eFieldDefs(317) = New iFieldDef(eFieldSource.Con, "SugarCon", True, False, True, False, False, eFieldType.eDecimal, 2, "pctdm", "Sugar")
        eFieldDefs(318) = New iFieldDef(eFieldSource.Con, "T2Con", True, False, True, False, False, eFieldType.eDecimal, 0, "ppb", "T2")
        ' TDNCon stays in pct, the plain percentage also used by TDNPct.
        eFieldDefs(319) = New iFieldDef(eFieldSource.Con, "TDNCon", True, False, True, False, False, eFieldType.eDecimal, 2, "pct", "TDN")
        eFieldDefs(320) = New iFieldDef(eFieldSource.Con, "ThrCon", True, False, True, False, False, eFieldType.eDecimal, 2, "pctmp", "Thr")
        eFieldDefs(321) = New iFieldDef(eFieldSource.Con, "TrpCon", True, False, True, False, False, eFieldType.eDecimal, 2, "pctmp", "Trp")
        eFieldDefs(322) = New iFieldDef(eFieldSource.Con, "ValCon", True, False, True, False, False, eFieldType.eDecimal, 2, "pctmp", "Val")
        eFieldDefs(323) = New iFieldDef(eFieldSource.Con, "VitACon", True, False, True, False, False, eFieldType.eDecimal, 2, "kiu/kg", "VitA")
        eFieldDefs(324) = New iFieldDef(eFieldSource.Con, "VitDCon", True, False, True, False, False, eFieldType.eDecimal, 2, "kiu/kg", "VitD")
        ' VitECon is the only decimal row in the catalogue with 1 place. Every other decimal row
        ' has 0, 2, 3 or 4.
        eFieldDefs(325) = New iFieldDef(eFieldSource.Con, "VitECon", True, False, True, False, False, eFieldType.eDecimal, 1, "iu/kg", "VitE")
        eFieldDefs(326) = New iFieldDef(eFieldSource.Con, "ZarCon", True, False, True, False, False, eFieldType.eDecimal, 0, "ppb", "Zar")
        ' ZnCon at 327 is the last computed Con row, and the custom rows start at 328.
        eFieldDefs(327) = New iFieldDef(eFieldSource.Con, "ZnCon", True, False, True, False, False, eFieldType.eDecimal, 2, "ppm", "Zn")

        ' The custom rows in Con, Req, Tot and Dif begin with the flags False, True, True, like
        ' the Feed custom rows. This reverses the first two flags of the computed rows around
        ' them, so copy a custom neighbour when adding one.
        eFieldDefs(328) = New iFieldDef(eFieldSource.Con, "Custom01Con", False, True, True, False, False, eFieldType.eDecimal, 2, "-", "Custom")
        ' The ten Con custom rows share flags F,T,T,F,F, the same as the Dif custom rows. Req and
        ' Tot custom rows set the fifth flag True.
        eFieldDefs(329) = New iFieldDef(eFieldSource.Con, "Custom02Con", False, True, True, False, False, eFieldType.eDecimal, 2, "-", "Custom")
        eFieldDefs(330) = New iFieldDef(eFieldSource.Con, "Custom03Con", False, True, True, False, False, eFieldType.eDecimal, 2, "-", "Custom")
        eFieldDefs(331) = New iFieldDef(eFieldSource.Con, "Custom04Con", False, True, True, False, False, eFieldType.eDecimal, 2, "-", "Custom")
        eFieldDefs(332) = New iFieldDef(eFieldSource.Con, "Custom05Con", False, True, True, False, False, eFieldType.eDecimal, 2, "-", "Custom")
        eFieldDefs(333) = New iFieldDef(eFieldSource.Con, "Custom06Con", False, True, True, False, False, eFieldType.eDecimal, 2, "-", "Custom")
        eFieldDefs(334) = New iFieldDef(eFieldSource.Con, "Custom07Con", False, True, True, False, False, eFieldType.eDecimal, 2, "-", "Custom")
        eFieldDefs(335) = New iFieldDef(eFieldSource.Con, "Custom08Con", False, True, True, False, False, eFieldType.eDecimal, 2, "-", "Custom")
        eFieldDefs(336) = New iFieldDef(eFieldSource.Con, "Custom09Con", False, True, True, False, False, eFieldType.eDecimal, 2, "-", "Custom")
        eFieldDefs(337) = New iFieldDef(eFieldSource.Con, "Custom10Con", False, True, True, False, False, eFieldType.eDecimal, 2, "-", "Custom")


        ' Req rows, 338 to 394. Six stems, Aft, Don, Fum, Och, T2 and Zar, use the suffix Max
        ' instead of Req, so a name built as stem plus Req finds nothing for them and Item returns
        ' Nothing. The other 41 computed rows carry mass or energy units (kg, g, mg, mcal, kiu,
        ' iu), while those six stay in concentration units (ppb, ppm).
        eFieldDefs(338) = New iFieldDef(eFieldSource.Req, "ADFReq", True, True, True, False, True, eFieldType.eDecimal, 2, "kg", "ADF")
        ' The six Max rows use the same flags as the Req rows, T,T,T,F,T, with 0 places. Only
        ' their suffix and unit set them apart.
        eFieldDefs(339) = New iFieldDef(eFieldSource.Req, "AftMax", True, True, True, False, True, eFieldType.eDecimal, 0, "ppb", "Aft")
        eFieldDefs(340) = New iFieldDef(eFieldSource.Req, "ArgReq", True, True, True, False, True, eFieldType.eDecimal, 0, "g", "Arg")
        eFieldDefs(341) = New iFieldDef(eFieldSource.Req, "CaReq", True, True, True, False, True, eFieldType.eDecimal, 2, "g", "Ca")
        eFieldDefs(342) = New iFieldDef(eFieldSource.Req, "ClReq", True, True, True, False, True, eFieldType.eDecimal, 2, "g", "Cl")
        eFieldDefs(343) = New iFieldDef(eFieldSource.Req, "CoReq", True, True, True, False, True, eFieldType.eDecimal, 2, "mg", "Co")
        eFieldDefs(344) = New iFieldDef(eFieldSource.Req, "CPReq", True, True, True, False, True, eFieldType.eDecimal, 2, "kg", "CP")
        eFieldDefs(345) = New iFieldDef(eFieldSource.Req, "CuReq", True, True, True, False, True, eFieldType.eDecimal, 0, "mg", "Cu")
        ' DMReq is the only Req row with 4 places, matching DMAmt and DMDif.
        eFieldDefs(346) = New iFieldDef(eFieldSource.Req, "DMReq", True, True, True, False, True, eFieldType.eDecimal, 4, "kg", "DM")
        eFieldDefs(347) = New iFieldDef(eFieldSource.Req, "DonMax", True, True, True, False, True, eFieldType.eDecimal, 0, "ppb", "Don")
        eFieldDefs(348) = New iFieldDef(eFieldSource.Req, "FatReq", True, True, True, False, True, eFieldType.eDecimal, 2, "kg", "Fat")
        eFieldDefs(349) = New iFieldDef(eFieldSource.Req, "FeReq", True, True, True, False, True, eFieldType.eDecimal, 0, "mg", "Fe")
        ' FumMax is in ppm, while the other five Max rows are in ppb.
        eFieldDefs(350) = New iFieldDef(eFieldSource.Req, "FumMax", True, True, True, False, True, eFieldType.eDecimal, 0, "ppm", "Fum")
        eFieldDefs(351) = New iFieldDef(eFieldSource.Req, "GlucoseReq", True, True, True, False, True, eFieldType.eDecimal, 2, "kg", "Glucose")
        eFieldDefs(352) = New iFieldDef(eFieldSource.Req, "HisReq", True, True, True, False, True, eFieldType.eDecimal, 0, "g", "His")
        eFieldDefs(353) = New iFieldDef(eFieldSource.Req, "IReq", True, True, True, False, True, eFieldType.eDecimal, 2, "mg", "I")
        eFieldDefs(354) = New iFieldDef(eFieldSource.Req, "IleReq", True, True, True, False, True, eFieldType.eDecimal, 0, "g", "Ile")
        eFieldDefs(355) = New iFieldDef(eFieldSource.Req, "KReq", True, True, True, False, True, eFieldType.eDecimal, 2, "mg", "K")
        eFieldDefs(356) = New iFieldDef(eFieldSource.Req, "LeuReq", True, True, True, False, True, eFieldType.eDecimal, 0, "g", "Leu")
        eFieldDefs(357) = New iFieldDef(eFieldSource.Req, "LysReq", True, True, True, False, True, eFieldType.eDecimal, 0, "g", "Lys")
        ' MEReq is in mcal, as are the Neg, Nel and Nem Req rows.
        eFieldDefs(358) = New iFieldDef(eFieldSource.Req, "MEReq", True, True, True, False, True, eFieldType.eDecimal, 2, "mcal", "ME")
        eFieldDefs(359) = New iFieldDef(eFieldSource.Req, "MetReq", True, True, True, False, True, eFieldType.eDecimal, 0, "g", "Met")
        eFieldDefs(360) = New iFieldDef(eFieldSource.Req, "MgReq", True, True, True, False, True, eFieldType.eDecimal, 2, "g", "Mg")
        eFieldDefs(361) = New iFieldDef(eFieldSource.Req, "MnReq", True, True, True, False, True, eFieldType.eDecimal, 0, "mg", "Mn")
        ' MPReq has 0 places in g. MP has Feed, Req, Tot and Dif rows but no Con row.
        eFieldDefs(362) = New iFieldDef(eFieldSource.Req, "MPReq", True, True, True, False, True, eFieldType.eDecimal, 0, "g", "MP")
        eFieldDefs(363) = New iFieldDef(eFieldSource.Req, "NaReq", True, True, True, False, True, eFieldType.eDecimal, 2, "g", "Na")
        ' NDFReq and NDFEffReq are kg. The NDF bins and NDFFor have no Req rows.
        eFieldDefs(364) = New iFieldDef(eFieldSource.Req, "NDFReq", True, True, True, False, True, eFieldType.eDecimal, 2, "kg", "NDF")
        eFieldDefs(365) = New iFieldDef(eFieldSource.Req, "NDFEffReq", True, True, True, False, True, eFieldType.eDecimal, 2, "kg", "NDFEff")
        eFieldDefs(366) = New iFieldDef(eFieldSource.Req, "NegReq", True, True, True, False, True, eFieldType.eDecimal, 2, "mcal", "Neg")
        eFieldDefs(367) = New iFieldDef(eFieldSource.Req, "NelReq", True, True, True, False, True, eFieldType.eDecimal, 2, "mcal", "Nel")
        eFieldDefs(368) = New iFieldDef(eFieldSource.Req, "NemReq", True, True, True, False, True, eFieldType.eDecimal, 2, "mcal", "Nem")
        eFieldDefs(369) = New iFieldDef(eFieldSource.Req, "NFCReq", True, True, True, False, True, eFieldType.eDecimal, 2, "kg", "NFC")
        eFieldDefs(370) = New iFieldDef(eFieldSource.Req, "OchMax", True, True, True, False, True, eFieldType.eDecimal, 0, "ppb", "Och")
        eFieldDefs(371) = New iFieldDef(eFieldSource.Req, "PReq", True, True, True, False, True, eFieldType.eDecimal, 2, "g", "P")
        eFieldDefs(372) = New iFieldDef(eFieldSource.Req, "PheReq", True, True, True, False, True, eFieldType.eDecimal, 0, "g", "Phe")
        ' RDPReq is kg. RUP has Con and Tot rows but no Req row.
        eFieldDefs(373) = New iFieldDef(eFieldSource.Req, "RDPReq", True, True, True, False, True, eFieldType.eDecimal, 2, "kg", "RDP")
        eFieldDefs(374) = New iFieldDef(eFieldSource.Req, "SReq", True, True, True, False, True, eFieldType.eDecimal, 2, "g", "S")
        eFieldDefs(375) = New iFieldDef(eFieldSource.Req, "SeReq", True, True, True, False, True, eFieldType.eDecimal, 2, "mg", "Se")
        eFieldDefs(376) = New iFieldDef(eFieldSource.Req, "T2Max", True, True, True, False, True, eFieldType.eDecimal, 0, "ppb", "T2")
        eFieldDefs(377) = New iFieldDef(eFieldSource.Req, "ThrReq", True, True, True, False, True, eFieldType.eDecimal, 0, "g", "Thr")
        eFieldDefs(378) = New iFieldDef(eFieldSource.Req, "TrpReq", True, True, True, False, True, eFieldType.eDecimal, 0, "g", "Trp")
        eFieldDefs(379) = New iFieldDef(eFieldSource.Req, "ValReq", True, True, True, False, True, eFieldType.eDecimal, 0, "g", "Val")
        ' VitAReq and VitDReq are kiu and VitEReq is iu, without the /kg used on the Feed and Con
        ' rows.
        eFieldDefs(380) = New iFieldDef(eFieldSource.Req, "VitAReq", True, True, True, False, True, eFieldType.eDecimal, 2, "kiu", "VitA")
        eFieldDefs(381) = New iFieldDef(eFieldSource.Req, "VitDReq", True, True, True, False, True, eFieldType.eDecimal, 2, "kiu", "VitD")
        eFieldDefs(382) = New iFieldDef(eFieldSource.Req, "VitEReq", True, True, True, False, True, eFieldType.eDecimal, 0, "iu", "VitE")
        eFieldDefs(383) = New iFieldDef(eFieldSource.Req, "ZarMax", True, True, True, False, True, eFieldType.eDecimal, 0, "ppb", "Zar")
        ' ZnReq at 384 ends the computed Req rows, and the ten custom rows follow from 385.
        eFieldDefs(384) = New iFieldDef(eFieldSource.Req, "ZnReq", True, True, True, False, True, eFieldType.eDecimal, 0, "mg", "Zn")

        ' The Req custom rows use F,T,T,F,T, the same as the Feed and Tot custom rows.
        eFieldDefs(385) = New iFieldDef(eFieldSource.Req, "Custom01Req", False, True, True, False, True, eFieldType.eDecimal, 2, "-", "Custom")
        eFieldDefs(386) = New iFieldDef(eFieldSource.Req, "Custom02Req", False, True, True, False, True, eFieldType.eDecimal, 2, "-", "Custom")
        eFieldDefs(387) = New iFieldDef(eFieldSource.Req, "Custom03Req", False, True, True, False, True, eFieldType.eDecimal, 2, "-", "Custom")
        eFieldDefs(388) = New iFieldDef(eFieldSource.Req, "Custom04Req", False, True, True, False, True, eFieldType.eDecimal, 2, "-", "Custom")
        eFieldDefs(389) = New iFieldDef(eFieldSource.Req, "Custom05Req", False, True, True, False, True, eFieldType.eDecimal, 2, "-", "Custom")
        eFieldDefs(390) = New iFieldDef(eFieldSource.Req, "Custom06Req", False, True, True, False, True, eFieldType.eDecimal, 2, "-", "Custom")
        eFieldDefs(391) = New iFieldDef(eFieldSource.Req, "Custom07Req", False, True, True, False, True, eFieldType.eDecimal, 2, "-", "Custom")
        eFieldDefs(392) = New iFieldDef(eFieldSource.Req, "Custom08Req", False, True, True, False, True, eFieldType.eDecimal, 2, "-", "Custom")
        eFieldDefs(393) = New iFieldDef(eFieldSource.Req, "Custom09Req", False, True, True, False, True, eFieldType.eDecimal, 2, "-", "Custom")
        eFieldDefs(394) = New iFieldDef(eFieldSource.Req, "Custom10Req", False, True, True, False, True, eFieldType.eDecimal, 2, "-", "Custom")

        ' Tot rows, 395 to 504: 100 computed totals and ten custom ones. This set is wider than
        ' Req, because AsFed, Acetate, Butyrate, the C fatty acids, the Cost rows, NDFFor and
        ' others have totals with no Req or Dif row. The six stems that have a Max requirement are
        ' totalled in µg, not in the ppb or ppm of the requirement.
        eFieldDefs(395) = New iFieldDef(eFieldSource.Tot, "AcetateTot", True, False, True, False, True, eFieldType.eDecimal, 2, "kg", "Acetate")
        ' Every computed Tot row uses T,F,T,F,T, so any computed neighbour gives the right flags
        ' for a new total.
        eFieldDefs(396) = New iFieldDef(eFieldSource.Tot, "ADFTot", True, False, True, False, True, eFieldType.eDecimal, 2, "kg", "ADF")
        eFieldDefs(397) = New iFieldDef(eFieldSource.Tot, "ADICPTot", True, False, True, False, True, eFieldType.eDecimal, 2, "kg", "ADICP")
        eFieldDefs(398) = New iFieldDef(eFieldSource.Tot, "AftTot", True, False, True, False, True, eFieldType.eDecimal, 0, "µg", "Aft")
        eFieldDefs(399) = New iFieldDef(eFieldSource.Tot, "ArgTot", True, False, True, False, True, eFieldType.eDecimal, 0, "g", "Arg")
        ' AsFedTot has 4 places in kg, the same as AsFedAmt.
        eFieldDefs(400) = New iFieldDef(eFieldSource.Tot, "AsFedTot", True, False, True, False, True, eFieldType.eDecimal, 4, "kg", "AsFed")
        eFieldDefs(401) = New iFieldDef(eFieldSource.Tot, "AshTot", True, False, True, False, True, eFieldType.eDecimal, 2, "kg", "Ash")
        eFieldDefs(402) = New iFieldDef(eFieldSource.Tot, "BiotinTot", True, False, True, False, True, eFieldType.eDecimal, 0, "mg", "Biotin")
        eFieldDefs(403) = New iFieldDef(eFieldSource.Tot, "ButyrateTot", True, False, True, False, True, eFieldType.eDecimal, 2, "kg", "Butyrate")
        ' The eight fatty-acid totals from C120Tot to C183Tot are in g with 2 places.
        eFieldDefs(404) = New iFieldDef(eFieldSource.Tot, "C120Tot", True, False, True, False, True, eFieldType.eDecimal, 2, "g", "C120")
        eFieldDefs(405) = New iFieldDef(eFieldSource.Tot, "C140Tot", True, False, True, False, True, eFieldType.eDecimal, 2, "g", "C140")
        eFieldDefs(406) = New iFieldDef(eFieldSource.Tot, "C160Tot", True, False, True, False, True, eFieldType.eDecimal, 2, "g", "C160")
        eFieldDefs(407) = New iFieldDef(eFieldSource.Tot, "C161Tot", True, False, True, False, True, eFieldType.eDecimal, 2, "g", "C161")
        eFieldDefs(408) = New iFieldDef(eFieldSource.Tot, "C180Tot", True, False, True, False, True, eFieldType.eDecimal, 2, "g", "C180")
        eFieldDefs(409) = New iFieldDef(eFieldSource.Tot, "C181Tot", True, False, True, False, True, eFieldType.eDecimal, 2, "g", "C181")
        eFieldDefs(410) = New iFieldDef(eFieldSource.Tot, "C182Tot", True, False, True, False, True, eFieldType.eDecimal, 2, "g", "C182")
        eFieldDefs(411) = New iFieldDef(eFieldSource.Tot, "C183Tot", True, False, True, False, True, eFieldType.eDecimal, 2, "g", "C183")
        eFieldDefs(412) = New iFieldDef(eFieldSource.Tot, "CaTot", True, False, True, False, True, eFieldType.eDecimal, 2, "g", "Ca")
        eFieldDefs(413) = New iFieldDef(eFieldSource.Tot, "CaroteneTot", True, False, True, False, True, eFieldType.eDecimal, 0, "mg", "Carotene")
        eFieldDefs(414) = New iFieldDef(eFieldSource.Tot, "CholineTot", True, False, True, False, True, eFieldType.eDecimal, 0, "g", "Choline")
        eFieldDefs(415) = New iFieldDef(eFieldSource.Tot, "ClTot", True, False, True, False, True, eFieldType.eDecimal, 2, "g", "Cl")
        eFieldDefs(416) = New iFieldDef(eFieldSource.Tot, "CoTot", True, False, True, False, True, eFieldType.eDecimal, 2, "mg", "Co")
        ' CostMargin and CostMilk lack the Tot suffix, so a name built as stem plus Tot misses
        ' both. CostMilk stops at its unit and takes the default label.
        eFieldDefs(417) = New iFieldDef(eFieldSource.Tot, "CostMargin", True, False, True, False, True, eFieldType.eDecimal, 2, "$", "MarginCost")
        eFieldDefs(418) = New iFieldDef(eFieldSource.Tot, "CostMilk", True, False, True, False, True, eFieldType.eDecimal, 2, "$/kg")
        ' CostTot has 4 places in "$" with label CostTot. CostDMTot after it is in "$/kg".
        eFieldDefs(419) = New iFieldDef(eFieldSource.Tot, "CostTot", True, False, True, False, True, eFieldType.eDecimal, 4, "$", "CostTot")
        eFieldDefs(420) = New iFieldDef(eFieldSource.Tot, "CostDMTot", True, False, True, False, True, eFieldType.eDecimal, 4, "$/kg", "CostDM")
        eFieldDefs(421) = New iFieldDef(eFieldSource.Tot, "CostPurchaseTot", True, False, True, False, True, eFieldType.eDecimal, 4, "$", "CostPurchase")
        eFieldDefs(422) = New iFieldDef(eFieldSource.Tot, "CPTot", True, False, True, False, True, eFieldType.eDecimal, 2, "kg", "CP")
        eFieldDefs(423) = New iFieldDef(eFieldSource.Tot, "CuTot", True, False, True, False, True, eFieldType.eDecimal, 0, "mg", "Cu")
        ' DMAmtTot and DMPctTot keep the Amt and Pct parts of their Feed names, and both are
        ' labelled DM like DMAmt and DMPct.
        eFieldDefs(424) = New iFieldDef(eFieldSource.Tot, "DMAmtTot", True, False, True, False, True, eFieldType.eDecimal, 4, "kg", "DM")
        eFieldDefs(425) = New iFieldDef(eFieldSource.Tot, "DMPctTot", True, False, True, False, True, eFieldType.eDecimal, 4, "pct", "DM")
        eFieldDefs(426) = New iFieldDef(eFieldSource.Tot, "DonTot", True, False, True, False, True, eFieldType.eDecimal, 0, "µg", "Don")
        eFieldDefs(427) = New iFieldDef(eFieldSource.Tot, "FatTot", True, False, True, False, True, eFieldType.eDecimal, 2, "kg", "Fat")
        eFieldDefs(428) = New iFieldDef(eFieldSource.Tot, "FatOTot", True, False, True, False, True, eFieldType.eDecimal, 2, "g", "FatO")
        eFieldDefs(429) = New iFieldDef(eFieldSource.Tot, "FatSTot", True, False, True, False, True, eFieldType.eDecimal, 2, "g", "FatSat")
        eFieldDefs(430) = New iFieldDef(eFieldSource.Tot, "FatUTot", True, False, True, False, True, eFieldType.eDecimal, 2, "g", "FatU")
        eFieldDefs(431) = New iFieldDef(eFieldSource.Tot, "FattyAcidTot", True, False, True, False, True, eFieldType.eDecimal, 2, "kg", "FattyAcid")
        ' FattyAcidDigTot is in pctfat, a percentage among totals that are otherwise mostly
        ' masses.
        eFieldDefs(432) = New iFieldDef(eFieldSource.Tot, "FattyAcidDigTot", True, False, True, False, True, eFieldType.eDecimal, 2, "pctfat", "FattyAcidDig")
        eFieldDefs(433) = New iFieldDef(eFieldSource.Tot, "FeTot", True, False, True, False, True, eFieldType.eDecimal, 0, "mg", "Fe")
        eFieldDefs(434) = New iFieldDef(eFieldSource.Tot, "FolicAcidTot", True, False, True, False, True, eFieldType.eDecimal, 0, "mg", "FolicAcid")
        eFieldDefs(435) = New iFieldDef(eFieldSource.Tot, "FumTot", True, False, True, False, True, eFieldType.eDecimal, 0, "µg", "Fum")
        eFieldDefs(436) = New iFieldDef(eFieldSource.Tot, "GlucoseTot", True, False, True, False, True, eFieldType.eDecimal, 2, "kg", "Glucose")
        eFieldDefs(437) = New iFieldDef(eFieldSource.Tot, "HisTot", True, False, True, False, True, eFieldType.eDecimal, 0, "g", "His")
        eFieldDefs(438) = New iFieldDef(eFieldSource.Tot, "ITot", True, False, True, False, True, eFieldType.eDecimal, 2, "mg", "I")
        eFieldDefs(439) = New iFieldDef(eFieldSource.Tot, "IleTot", True, False, True, False, True, eFieldType.eDecimal, 0, "g", "Ile")
        eFieldDefs(440) = New iFieldDef(eFieldSource.Tot, "ISOTot", True, False, True, False, True, eFieldType.eDecimal, 2, "kg", "ISO")
        eFieldDefs(441) = New iFieldDef(eFieldSource.Tot, "KTot", True, False, True, False, True, eFieldType.eDecimal, 2, "g", "K")
        eFieldDefs(442) = New iFieldDef(eFieldSource.Tot, "LeuTot", True, False, True, False, True, eFieldType.eDecimal, 0, "g", "Leu")
        eFieldDefs(443) = New iFieldDef(eFieldSource.Tot, "LigninTot", True, False, True, False, True, eFieldType.eDecimal, 2, "kg", "Lignin")
        eFieldDefs(444) = New iFieldDef(eFieldSource.Tot, "LysTot", True, False, True, False, True, eFieldType.eDecimal, 0, "g", "Lys")
        ' McrbCPTot is in g with 0 places, matching McrbCPAmt.
        eFieldDefs(445) = New iFieldDef(eFieldSource.Tot, "McrbCPTot", True, False, True, False, True, eFieldType.eDecimal, 0, "g", "McrbCP")
        ' METot and MetTot are separate rows. Their names differ in length, so they never clash,
        ' even as case-insensitive Collection keys.
        eFieldDefs(446) = New iFieldDef(eFieldSource.Tot, "METot", True, False, True, False, True, eFieldType.eDecimal, 2, "mcal", "ME")
        eFieldDefs(447) = New iFieldDef(eFieldSource.Tot, "MetTot", True, False, True, False, True, eFieldType.eDecimal, 0, "g", "Met")
        eFieldDefs(448) = New iFieldDef(eFieldSource.Tot, "MgTot", True, False, True, False, True, eFieldType.eDecimal, 2, "g", "Mg")
        eFieldDefs(449) = New iFieldDef(eFieldSource.Tot, "MnTot", True, False, True, False, True, eFieldType.eDecimal, 0, "mg", "Mn")
        eFieldDefs(450) = New iFieldDef(eFieldSource.Tot, "MPTot", True, False, True, False, True, eFieldType.eDecimal, 0, "g", "MP")
        eFieldDefs(451) = New iFieldDef(eFieldSource.Tot, "NaTot", True, False, True, False, True, eFieldType.eDecimal, 2, "g", "Na")
        eFieldDefs(452) = New iFieldDef(eFieldSource.Tot, "NDFTot", True, False, True, False, True, eFieldType.eDecimal, 2, "kg", "NDF")
        eFieldDefs(453) = New iFieldDef(eFieldSource.Tot, "NDFDigTot", True, False, True, False, True, eFieldType.eDecimal, 2, "kg", "NDFDig")
        eFieldDefs(454) = New iFieldDef(eFieldSource.Tot, "NDFEffTot", True, False, True, False, True, eFieldType.eDecimal, 2, "kg", "NDFEff")
        ' NDFForTot is the only row with the stem NDFFor, so it has no Feed, Con, Req or Dif twin.
        eFieldDefs(455) = New iFieldDef(eFieldSource.Tot, "NDFForTot", True, False, True, False, True, eFieldType.eDecimal, 2, "kg", "NDFFor")
        eFieldDefs(456) = New iFieldDef(eFieldSource.Tot, "NDF00to01Tot", True, False, True, False, True, eFieldType.eDecimal, 2, "kg", "NDF00to01")
        eFieldDefs(457) = New iFieldDef(eFieldSource.Tot, "NDF01to08Tot", True, False, True, False, True, eFieldType.eDecimal, 2, "kg", "NDF01to08")
        eFieldDefs(458) = New iFieldDef(eFieldSource.Tot, "NDF08to19Tot", True, False, True, False, True, eFieldType.eDecimal, 2, "kg", "NDF08to19")
        eFieldDefs(459) = New iFieldDef(eFieldSource.Tot, "NDF19to99Tot", True, False, True, False, True, eFieldType.eDecimal, 2, "kg", "NDF19to99")
        eFieldDefs(460) = New iFieldDef(eFieldSource.Tot, "NDICPTot", True, False, True, False, True, eFieldType.eDecimal, 2, "kg", "NDICP")
        eFieldDefs(461) = New iFieldDef(eFieldSource.Tot, "NegTot", True, False, True, False, True, eFieldType.eDecimal, 2, "mcal", "Neg")
        eFieldDefs(462) = New iFieldDef(eFieldSource.Tot, "NelTot", True, False, True, False, True, eFieldType.eDecimal, 2, "mcal", "Nel")
        eFieldDefs(463) = New iFieldDef(eFieldSource.Tot, "NemTot", True, False, True, False, True, eFieldType.eDecimal, 2, "mcal", "Nem")
        eFieldDefs(464) = New iFieldDef(eFieldSource.Tot, "NFCTot", True, False, True, False, True, eFieldType.eDecimal, 2, "kg", "NFC")
        ' NFCDigTot is in kg, while NFCDigPct is pctnfc.
        eFieldDefs(465) = New iFieldDef(eFieldSource.Tot, "NFCDigTot", True, False, True, False, True, eFieldType.eDecimal, 2, "kg", "NFCDig")
        eFieldDefs(466) = New iFieldDef(eFieldSource.Tot, "NiacinTot", True, False, True, False, True, eFieldType.eDecimal, 0, "g", "Niacin")
        eFieldDefs(467) = New iFieldDef(eFieldSource.Tot, "OchTot", True, False, True, False, True, eFieldType.eDecimal, 0, "µg", "Och")
        ' OmegaTot keeps 4 places, now in g.
        eFieldDefs(468) = New iFieldDef(eFieldSource.Tot, "OmegaTot", True, False, True, False, True, eFieldType.eDecimal, 4, "g", "Omega")
        eFieldDefs(469) = New iFieldDef(eFieldSource.Tot, "PTot", True, False, True, False, True, eFieldType.eDecimal, 2, "g", "P")
        eFieldDefs(470) = New iFieldDef(eFieldSource.Tot, "PheTot", True, False, True, False, True, eFieldType.eDecimal, 0, "g", "Phe")
        eFieldDefs(471) = New iFieldDef(eFieldSource.Tot, "PropionateTot", True, False, True, False, True, eFieldType.eDecimal, 2, "kg", "Propionate")
        eFieldDefs(472) = New iFieldDef(eFieldSource.Tot, "RDPTot", True, False, True, False, True, eFieldType.eDecimal, 2, "kg", "RDP")
        ' RDPDigTot is the only RDPDig row in the catalogue.
        eFieldDefs(473) = New iFieldDef(eFieldSource.Tot, "RDPDigTot", True, False, True, False, True, eFieldType.eDecimal, 2, "kg", "RDPDig")
        ' RDPUreaTot is in g with 0 places, as is RDPUreaAmt.
        eFieldDefs(474) = New iFieldDef(eFieldSource.Tot, "RDPUreaTot", True, False, True, False, True, eFieldType.eDecimal, 0, "g", "RDPUrea")
        eFieldDefs(475) = New iFieldDef(eFieldSource.Tot, "RUPTot", True, False, True, False, True, eFieldType.eDecimal, 2, "kg", "RUP")
        eFieldDefs(476) = New iFieldDef(eFieldSource.Tot, "RUPDigTot", True, False, True, False, True, eFieldType.eDecimal, 2, "kg", "RUPDig")
        eFieldDefs(477) = New iFieldDef(eFieldSource.Tot, "STot", True, False, True, False, True, eFieldType.eDecimal, 2, "g", "S")
        eFieldDefs(478) = New iFieldDef(eFieldSource.Tot, "SeTot", True, False, True, False, True, eFieldType.eDecimal, 2, "mg", "Se")
        eFieldDefs(479) = New iFieldDef(eFieldSource.Tot, "SIPTot", True, False, True, False, True, eFieldType.eDecimal, 2, "kg", "SIP")
        eFieldDefs(480) = New iFieldDef(eFieldSource.Tot, "SolNDTot", True, False, True, False, True, eFieldType.eDecimal, 2, "kg", "SolND")
        eFieldDefs(481) = New iFieldDef(eFieldSource.Tot, "StarchTot", True, False, True, False, True, eFieldType.eDecimal, 2, "kg", "Starch")
        eFieldDefs(482) = New iFieldDef(eFieldSource.Tot, "StarchDegTot", True, False, True, False, True, eFieldType.eDecimal, 2, "kg", "StarchDeg")
        eFieldDefs(483) = New iFieldDef(eFieldSource.Tot, "StarchDigTot", True, False, True, False, True, eFieldType.eDecimal, 2, "kg", "StarchDig")
        eFieldDefs(484) = New iFieldDef(eFieldSource.Tot, "SugarTot", True, False, True, False, True, eFieldType.eDecimal, 2, "kg", "Sugar")
        eFieldDefs(485) = New iFieldDef(eFieldSource.Tot, "T2Tot", True, False, True, False, True, eFieldType.eDecimal, 0, "µg", "T2")
        ' TDNTot is in kg, while TDNPct and TDNCon are pct.
        eFieldDefs(486) = New iFieldDef(eFieldSource.Tot, "TDNTot", True, False, True, False, True, eFieldType.eDecimal, 2, "kg", "TDN")
        eFieldDefs(487) = New iFieldDef(eFieldSource.Tot, "ThrTot", True, False, True, False, True, eFieldType.eDecimal, 0, "g", "Thr")
        eFieldDefs(488) = New iFieldDef(eFieldSource.Tot, "TrpTot", True, False, True, False, True, eFieldType.eDecimal, 0, "g", "Trp")
        eFieldDefs(489) = New iFieldDef(eFieldSource.Tot, "ValTot", True, False, True, False, True, eFieldType.eDecimal, 0, "g", "Val")
        eFieldDefs(490) = New iFieldDef(eFieldSource.Tot, "VitATot", True, False, True, False, True, eFieldType.eDecimal, 2, "kiu", "VitA")
        eFieldDefs(491) = New iFieldDef(eFieldSource.Tot, "VitDTot", True, False, True, False, True, eFieldType.eDecimal, 2, "kiu", "VitD")
        eFieldDefs(492) = New iFieldDef(eFieldSource.Tot, "VitETot", True, False, True, False, True, eFieldType.eDecimal, 0, "iu", "VitE")
        eFieldDefs(493) = New iFieldDef(eFieldSource.Tot, "ZarTot", True, False, True, False, True, eFieldType.eDecimal, 0, "µg", "Zar")
        ' ZnTot at 494 ends the 100 computed totals, and the custom totals follow from 495.
        eFieldDefs(494) = New iFieldDef(eFieldSource.Tot, "ZnTot", True, False, True, False, True, eFieldType.eDecimal, 0, "mg", "Zn")

        ' The Tot custom rows use F,T,T,F,T like the Req customs, unlike the computed Tot rows
        ' around them.
        eFieldDefs(495) = New iFieldDef(eFieldSource.Tot, "Custom01Tot", False, True, True, False, True, eFieldType.eDecimal, 2, "-", "Custom")
        eFieldDefs(496) = New iFieldDef(eFieldSource.Tot, "Custom02Tot", False, True, True, False, True, eFieldType.eDecimal, 2, "-", "Custom")
        eFieldDefs(497) = New iFieldDef(eFieldSource.Tot, "Custom03Tot", False, True, True, False, True, eFieldType.eDecimal, 2, "-", "Custom")
        eFieldDefs(498) = New iFieldDef(eFieldSource.Tot, "Custom04Tot", False, True, True, False, True, eFieldType.eDecimal, 2, "-", "Custom")
        eFieldDefs(499) = New iFieldDef(eFieldSource.Tot, "Custom05Tot", False, True, True, False, True, eFieldType.eDecimal, 2, "-", "Custom")
        eFieldDefs(500) = New iFieldDef(eFieldSource.Tot, "Custom06Tot", False, True, True, False, True, eFieldType.eDecimal, 2, "-", "Custom")
        eFieldDefs(501) = New iFieldDef(eFieldSource.Tot, "Custom07Tot", False, True, True, False, True, eFieldType.eDecimal, 2, "-", "Custom")
        eFieldDefs(502) = New iFieldDef(eFieldSource.Tot, "Custom08Tot", False, True, True, False, True, eFieldType.eDecimal, 2, "-", "Custom")
        eFieldDefs(503) = New iFieldDef(eFieldSource.Tot, "Custom09Tot", False, True, True, False, True, eFieldType.eDecimal, 2, "-", "Custom")
        eFieldDefs(504) = New iFieldDef(eFieldSource.Tot, "Custom10Tot", False, True, True, False, True, eFieldType.eDecimal, 2, "-", "Custom")


        ' Dif rows, 505 to 561. The 47 computed rows use the same stems, labels and order as the
        ' 47 computed Req rows, with Dif in place of Req or Max. Keep the two blocks in step when
        ' a requirement is added or removed.
        eFieldDefs(505) = New iFieldDef(eFieldSource.Dif, "ADFDif", True, False, True, False, False, eFieldType.eDecimal, 2, "kg", "ADF")
        ' AftDif returns to ppb, matching AftMax rather than AftTot's µg. Every computed Dif name
        ' is its stem plus Dif, including the six stems whose Req name ends in Max.
        eFieldDefs(506) = New iFieldDef(eFieldSource.Dif, "AftDif", True, False, True, False, False, eFieldType.eDecimal, 0, "ppb", "Aft")
        eFieldDefs(507) = New iFieldDef(eFieldSource.Dif, "ArgDif", True, False, True, False, False, eFieldType.eDecimal, 0, "g", "Arg")
        eFieldDefs(508) = New iFieldDef(eFieldSource.Dif, "CaDif", True, False, True, False, False, eFieldType.eDecimal, 2, "g", "Ca")
        eFieldDefs(509) = New iFieldDef(eFieldSource.Dif, "ClDif", True, False, True, False, False, eFieldType.eDecimal, 2, "g", "Cl")
        eFieldDefs(510) = New iFieldDef(eFieldSource.Dif, "CoDif", True, False, True, False, False, eFieldType.eDecimal, 2, "mg", "Co")
        eFieldDefs(511) = New iFieldDef(eFieldSource.Dif, "CPDif", True, False, True, False, False, eFieldType.eDecimal, 2, "kg", "CP")
        eFieldDefs(512) = New iFieldDef(eFieldSource.Dif, "CuDif", True, False, True, False, False, eFieldType.eDecimal, 0, "mg", "Cu")
        ' DMDif has 4 places, matching DMReq.
        eFieldDefs(513) = New iFieldDef(eFieldSource.Dif, "DMDif", True, False, True, False, False, eFieldType.eDecimal, 4, "kg", "DM")
        eFieldDefs(514) = New iFieldDef(eFieldSource.Dif, "DonDif", True, False, True, False, False, eFieldType.eDecimal, 0, "ppb", "Don")
        eFieldDefs(515) = New iFieldDef(eFieldSource.Dif, "FatDif", True, False, True, False, False, eFieldType.eDecimal, 2, "kg", "Fat")
        eFieldDefs(516) = New iFieldDef(eFieldSource.Dif, "FeDif", True, False, True, False, False, eFieldType.eDecimal, 0, "mg", "Fe")
        eFieldDefs(517) = New iFieldDef(eFieldSource.Dif, "FumDif", True, False, True, False, False, eFieldType.eDecimal, 0, "ppb", "Fum")
        eFieldDefs(518) = New iFieldDef(eFieldSource.Dif, "GlucoseDif", True, False, True, False, False, eFieldType.eDecimal, 2, "kg", "Glucose")
        eFieldDefs(519) = New iFieldDef(eFieldSource.Dif, "HisDif", True, False, True, False, False, eFieldType.eDecimal, 0, "g", "His")
        eFieldDefs(520) = New iFieldDef(eFieldSource.Dif, "IDif", True, False, True, False, False, eFieldType.eDecimal, 2, "mg", "I")
        eFieldDefs(521) = New iFieldDef(eFieldSource.Dif, "IleDif", True, False, True, False, False, eFieldType.eDecimal, 0, "g", "Ile")
        eFieldDefs(522) = New iFieldDef(eFieldSource.Dif, "KDif", True, False, True, False, False, eFieldType.eDecimal, 2, "mg", "K")
        eFieldDefs(523) = New iFieldDef(eFieldSource.Dif, "LeuDif", True, False, True, False, False, eFieldType.eDecimal, 0, "g", "Leu")
        eFieldDefs(524) = New iFieldDef(eFieldSource.Dif, "LysDif", True, False, True, False, False, eFieldType.eDecimal, 0, "g", "Lys")
        ' MEDif is in mcal, as are NegDif, NelDif and NemDif.
        eFieldDefs(525) = New iFieldDef(eFieldSource.Dif, "MEDif", True, False, True, False, False, eFieldType.eDecimal, 2, "mcal", "ME")
        eFieldDefs(526) = New iFieldDef(eFieldSource.Dif, "MetDif", True, False, True, False, False, eFieldType.eDecimal, 0, "g", "Met")
        eFieldDefs(527) = New iFieldDef(eFieldSource.Dif, "MgDif", True, False, True, False, False, eFieldType.eDecimal, 2, "g", "Mg")
        eFieldDefs(528) = New iFieldDef(eFieldSource.Dif, "MnDif", True, False, True, False, False, eFieldType.eDecimal, 0, "mg", "Mn")
        eFieldDefs(529) = New iFieldDef(eFieldSource.Dif, "MPDif", True, False, True, False, False, eFieldType.eDecimal, 0, "g", "MP")
        eFieldDefs(530) = New iFieldDef(eFieldSource.Dif, "NaDif", True, False, True, False, False, eFieldType.eDecimal, 2, "g", "Na")
        eFieldDefs(531) = New iFieldDef(eFieldSource.Dif, "NDFDif", True, False, True, False, False, eFieldType.eDecimal, 2, "kg", "NDF")
        eFieldDefs(532) = New iFieldDef(eFieldSource.Dif, "NDFEffDif", True, False, True, False, False, eFieldType.eDecimal, 2, "kg", "NDFEff")
        eFieldDefs(533) = New iFieldDef(eFieldSource.Dif, "NegDif", True, False, True, False, False, eFieldType.eDecimal, 2, "mcal", "Neg")
        eFieldDefs(534) = New iFieldDef(eFieldSource.Dif, "NelDif", True, False, True, False, False, eFieldType.eDecimal, 2, "mcal", "Nel")
        eFieldDefs(535) = New iFieldDef(eFieldSource.Dif, "NemDif", True, False, True, False, False, eFieldType.eDecimal, 2, "mcal", "Nem")
        eFieldDefs(536) = New iFieldDef(eFieldSource.Dif, "NFCDif", True, False, True, False, False, eFieldType.eDecimal, 2, "kg", "NFC")
        eFieldDefs(537) = New iFieldDef(eFieldSource.Dif, "OchDif", True, False, True, False, False, eFieldType.eDecimal, 0, "ppb", "Och")
        eFieldDefs(538) = New iFieldDef(eFieldSource.Dif, "PDif", True, False, True, False, False, eFieldType.eDecimal, 2, "g", "P")
        eFieldDefs(539) = New iFieldDef(eFieldSource.Dif, "PheDif", True, False, True, False, False, eFieldType.eDecimal, 0, "g", "Phe")
        eFieldDefs(540) = New iFieldDef(eFieldSource.Dif, "RDPDif", True, False, True, False, False, eFieldType.eDecimal, 2, "kg", "RDP")
        eFieldDefs(541) = New iFieldDef(eFieldSource.Dif, "SDif", True, False, True, False, False, eFieldType.eDecimal, 2, "g", "S")
        eFieldDefs(542) = New iFieldDef(eFieldSource.Dif, "SeDif", True, False, True, False, False, eFieldType.eDecimal, 2, "mg", "Se")
        eFieldDefs(543) = New iFieldDef(eFieldSource.Dif, "T2Dif", True, False, True, False, False, eFieldType.eDecimal, 0, "ppb", "T2")
        eFieldDefs(544) = New iFieldDef(eFieldSource.Dif, "ThrDif", True, False, True, False, False, eFieldType.eDecimal, 0, "g", "Thr")
        eFieldDefs(545) = New iFieldDef(eFieldSource.Dif, "TrpDif", True, False, True, False, False, eFieldType.eDecimal, 0, "g", "Trp")
        eFieldDefs(546) = New iFieldDef(eFieldSource.Dif, "ValDif", True, False, True, False, False, eFieldType.eDecimal, 0, "g", "Val")
        eFieldDefs(547) = New iFieldDef(eFieldSource.Dif, "VitADif", True, False, True, False, False, eFieldType.eDecimal, 2, "kiu", "VitA")
        eFieldDefs(548) = New iFieldDef(eFieldSource.Dif, "VitDDif", True, False, True, False, False, eFieldType.eDecimal, 2, "kiu", "VitD")
        eFieldDefs(549) = New iFieldDef(eFieldSource.Dif, "VitEDif", True, False, True, False, False, eFieldType.eDecimal, 0, "iu", "VitE")
        eFieldDefs(550) = New iFieldDef(eFieldSource.Dif, "ZarDif", True, False, True, False, False, eFieldType.eDecimal, 0, "ppb", "Zar")
        ' ZnDif at 551 is the last computed Dif row; ten custom rows follow.
        eFieldDefs(551) = New iFieldDef(eFieldSource.Dif, "ZnDif", True, False, True, False, False, eFieldType.eDecimal, 0, "mg", "Zn")

        ' The Dif custom rows use F,T,T,F,F, the same as the Con customs.
        eFieldDefs(552) = New iFieldDef(eFieldSource.Dif, "Custom01Dif", False, True, True, False, False, eFieldType.eDecimal, 2, "-", "Custom")
        eFieldDefs(553) = New iFieldDef(eFieldSource.Dif, "Custom02Dif", False, True, True, False, False, eFieldType.eDecimal, 2, "-", "Custom")
        eFieldDefs(554) = New iFieldDef(eFieldSource.Dif, "Custom03Dif", False, True, True, False, False, eFieldType.eDecimal, 2, "-", "Custom")
        eFieldDefs(555) = New iFieldDef(eFieldSource.Dif, "Custom04Dif", False, True, True, False, False, eFieldType.eDecimal, 2, "-", "Custom")
        eFieldDefs(556) = New iFieldDef(eFieldSource.Dif, "Custom05Dif", False, True, True, False, False, eFieldType.eDecimal, 2, "-", "Custom")
        eFieldDefs(557) = New iFieldDef(eFieldSource.Dif, "Custom06Dif", False, True, True, False, False, eFieldType.eDecimal, 2, "-", "Custom")
        eFieldDefs(558) = New iFieldDef(eFieldSource.Dif, "Custom07Dif", False, True, True, False, False, eFieldType.eDecimal, 2, "-", "Custom")
        eFieldDefs(559) = New iFieldDef(eFieldSource.Dif, "Custom08Dif", False, True, True, False, False, eFieldType.eDecimal, 2, "-", "Custom")
        eFieldDefs(560) = New iFieldDef(eFieldSource.Dif, "Custom09Dif", False, True, True, False, False, eFieldType.eDecimal, 2, "-", "Custom")
        ' Custom10Dif at index 561 fills the last slot the ReDim bound allows. Any row beyond it
        ' needs that bound raised first.
        eFieldDefs(561) = New iFieldDef(eFieldSource.Dif, "Custom10Dif", False, True, True, False, False, eFieldType.eDecimal, 2, "-", "Custom")

    End Sub


    ''' <summary>
    ''' One slot per row, sized by the ReDim in the constructor. Only the constructor writes to it,
    ''' so the catalogue does not change for the life of the instance.
    ''' </summary>
    Private eFieldDefs() As iFieldDef

    ''' <summary>
    ''' Returns the array's own enumerator, so For Each walks every row in index order from 0 to
    ''' 561, with no source filter.
    ''' </summary>
    Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
        ' The enumerator walks the catalogue array itself, yielding each row as Object in slot
        ' order. Because only the constructor writes to the array, a For Each over an instance
        ' sees the same 562 rows every time.
        Return eFieldDefs.GetEnumerator
    End Function


    ''' <summary>
    ''' Default property, so both fieldDefs("CaPct") and fieldDefs("CaPct", eFieldSource.Feed) reach
    ''' it. Scans from index 0 and returns the first row whose name matches within the requested
    ''' source, or Nothing when none does; test the result before reading it. The name test uses the
    ''' = operator, so case sensitivity follows the Option Compare setting, which by default is
    ''' Binary and so case-sensitive. Each call is a linear scan, and ZnDif, for example, is reached
    ''' only after 551 rows.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal FieldName As String, Optional ByVal FieldSource As eFieldSource = eFieldSource.All) As iFieldDef
        Get
            ' Stays Nothing when the loop ends without a match, and that is the not-found result.
            Dim ThisDef As iFieldDef = Nothing
            ' The scan runs in index order from 0. A name absent from the requested source, such
            ' as Item("CaPct", eFieldSource.Con), reads all 562 rows and then returns Nothing,
            ' since Con holds CaCon instead.
            For Each FieldDef As iFieldDef In eFieldDefs
                ' VB's Or evaluates both operands, so FieldDef.FieldSource is read even when the
                ' source is All, and every slot must hold a row. No row carries the source All, so
                ' it acts only as the caller's wildcard.
                If FieldSource = eFieldSource.All Or FieldSource = FieldDef.FieldSource Then
                    ' The test compares the whole string, with no trimming. "CaPct " with a
                    ' trailing space does not match row 112, and under Binary compare "capct" does
                    ' not match either.
                    If FieldDef.FieldName = FieldName Then
                        ' The row stored in the catalogue array is what the caller receives.
                        ThisDef = FieldDef
                        ' Stopping here makes the lowest index win when a name appears under
                        ' several sources. The unfiltered lookup of BodyWeight returns Breed row
                        ' 4, not Ration row 46.
                        Exit For
                    End If
                End If
            Next
            ' On a miss this is Nothing, so reading FieldSource or FieldName from the result
            ' without a check throws NullReferenceException.
            Return ThisDef
        End Get
    End Property

    ''' <summary>
    ''' Builds a new Microsoft.VisualBasic.Collection on every call, keyed by FieldName and in array
    ''' order; the collection is 1-based, so its first entry is at index 1. Collection keys must be
    ''' unique and are compared without regard to case, and Add throws ArgumentException on a
    ''' repeated key. Names are unique inside each source, so a single-source list fills without a
    ''' key clash. Under All a name that repeats across sources is keyed on its first row only, as
    ''' Item finds it, and its later rows are added without a key.
    ''' </summary>
    Public ReadOnly Property List(Optional ByVal FieldSource As eFieldSource = eFieldSource.All) As Collection
        Get
            ' A fresh collection on each call, so callers may add or remove entries without
            ' touching the catalogue array.
            Dim ThisCollection As New Collection


            ' The same scan as Item, but without Exit For, so every matching row is added.
            ' List(eFieldSource.Feed) holds indices 78 to 241 as collection positions 1 to 164.
            For Each FieldDef As iFieldDef In eFieldDefs
                ' With All every row passes, so the result holds all 562 rows. Only the key,
                ' chosen below, differs for a repeated name.
                If FieldSource = eFieldSource.All Or FieldSource = FieldDef.FieldSource Then
                    ' The key lets callers fetch an entry of the returned collection by field name
                    ' as well as by position.
                    ThisCollection.Add(FieldDef, If(ThisCollection.Contains(FieldDef.FieldName), Nothing, FieldDef.FieldName))
                End If
            Next
            ' Counts by source are Breed 11, Mix 16, Ration 51, Feed 164, Con 96, Req 57, Tot 110
            ' and Dif 57. Under All, 25 rows repeat an earlier name, so 537 of the 562 entries
            ' carry a key.
            Return ThisCollection
        End Get
    End Property

    ''' <summary>
    ''' Same as the single-source List, but for several sources at once. An empty list gives an
    ''' empty collection, and Nothing makes the For Each throw NullReferenceException. A source
    ''' given twice, or All given with any other source, sends the same row to Add twice, and Add
    ''' throws ArgumentException on the repeated key.
    ''' </summary>
    Public ReadOnly Property List(ByVal FieldSourceList As List(Of eFieldSource)) As Collection
        Get
            ' A fresh collection on each call, as in the single-source List, so callers may change
            ' it freely.
            Dim ThisCollection As New Collection

            ' The row loop sits outside the source loop, which keeps the output in catalogue order
            ' rather than in the order of FieldSourceList. Swapping the loops would group the
            ' output by the list's order instead.
            For Each FieldDef As iFieldDef In eFieldDefs
                ' The inner loop tries every entry of FieldSourceList for the current row. A row
                ' therefore meets each listed source in turn before the outer loop moves to the
                ' next index.
                For Each FieldSource As eFieldSource In FieldSourceList
                    ' Each row is tested against every entry in the list with no exit after a
                    ' match, so one row is added once for each entry it matches.
                    If FieldSource = eFieldSource.All Or FieldSource = FieldDef.FieldSource Then
                        ' The key is added without the Contains check used by the single-source
                        ' List. Two distinct sources that share names also clash: {Breed, Ration}
                        ' throws at row 44, BreedType, and {Mix, Feed} at row 79, MixID. Con, Req,
                        ' Tot and Dif share no names with each other.
                        ThisCollection.Add(FieldDef, FieldDef.FieldName)
                    End If
                Next
            Next
            ' On success the collection holds the matched rows in catalogue order. When Add
            ' throws, the partly filled collection is never returned.
            Return ThisCollection
        End Get
    End Property


End Class
