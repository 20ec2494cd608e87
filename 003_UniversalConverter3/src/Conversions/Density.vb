' Builds a fixed table of units for the Density conversion and leaves the converting itself to the
' NumericalConversion base. Each row pairs a label fetched from StringTable by numeric id with a
' numeric factor and either a Unit cast from another looked-up string or Nothing. The constructor
' gathers every row in a local list and hands them to AddRange in one call. Only after that does
' it give harmonisedlist to ConversionRegistry, together with the label chosen as display unit.
' GetConvertFromList, GetConvertToList and GetConversionInfo all read harmonisedlist afterwards,
' so both pick lists show the same entries in the same order, while the other IConversion members
' return fixed answers or do nothing.
Namespace Conversions
''' <summary>
''' Serializable lets .NET runtime serialization write out instances; the class declares no fields
''' of its own, so the state that gets serialized is whatever the NumericalConversion base holds.
''' </summary>
<Serializable()> _
Public NotInheritable Class Density
    Inherits NumericalConversion
    Implements IConversion

#Region "      Declarations"
    ''' <summary>
    ''' Every row is fixed here at construction rather than read from a file or setting, so adding
    ''' or rescaling a unit means editing this constructor and keeping the factor patterns noted
    ''' below consistent.
    ''' </summary>
    Public Sub New()
        ' Rows are collected here first so that the base receives them through a single AddRange
        ' call instead of one call per row.
        Dim tmp As New List(Of ConversionItem)

        ' Factor 1.0 here; the row whose label id is later passed to RegisterDisplayUnits also has
        ' factor 1.0, but the two rows differ in both label and Unit.
        tmp.Add(New ConversionItem(StringTable.LookupString(73591089), 1.0, CType(StringTable.LookupString(73591124), Unit)))
        ' This row and the next cast the same looked-up string to Unit while keeping their own
        ' labels and factors, so a Unit value is not unique to one row; the same sharing recurs in
        ' many later rows.
        tmp.Add(New ConversionItem(StringTable.LookupString(73581319), 0.000395938, CType(StringTable.LookupString(73581349), Unit)))
        tmp.Add(New ConversionItem(StringTable.LookupString(73581366), 0.0005434305, CType(StringTable.LookupString(73581349), Unit)))
        tmp.Add(New ConversionItem(StringTable.LookupString(73581396), 0.00178172094041253, CType(StringTable.LookupString(73581418), Unit)))
        tmp.Add(New ConversionItem(StringTable.LookupString(73581435), 0.00183883711156778, CType(StringTable.LookupString(73581418), Unit)))
        tmp.Add(New ConversionItem(StringTable.LookupString(73580703), 0.00228835191056573, CType(StringTable.LookupString(73580726), Unit)))
        tmp.Add(New ConversionItem(StringTable.LookupString(73580740), 3.95427210145759, CType(StringTable.LookupString(73580755), Unit)))
        ' This row and the next three share the digits 6479891 and differ by powers of ten:
        ' 64798.91 / 6.479891E-05 = 1e9, 64.79891 / 6.479891E-05 = 1e6 and 6.479891E-14 /
        ' 6.479891E-05 = 1e-9.
        tmp.Add(New ConversionItem(StringTable.LookupString(73591129), 6.479891E-05, CType(StringTable.LookupString(73591153), Unit)))
        tmp.Add(New ConversionItem(StringTable.LookupString(73580769), 64798.91, CType(StringTable.LookupString(73580550), Unit)))
        tmp.Add(New ConversionItem(StringTable.LookupString(73580564), 64.79891, CType(StringTable.LookupString(73580585), Unit)))
        tmp.Add(New ConversionItem(StringTable.LookupString(73580607), 6.479891E-14, CType(StringTable.LookupString(73580627), Unit)))
        tmp.Add(New ConversionItem(StringTable.LookupString(73580641), 1.554609E-14, CType(StringTable.LookupString(73580664), Unit)))
        tmp.Add(New ConversionItem(StringTable.LookupString(73580942), 8.475377E-05, CType(StringTable.LookupString(73580965), Unit)))
        tmp.Add(New ConversionItem(StringTable.LookupString(73580971), 2.28060280372804, CType(StringTable.LookupString(73581021), Unit)))
        tmp.Add(New ConversionItem(StringTable.LookupString(73581037), 2.19111181379468, CType(StringTable.LookupString(73581021), Unit)))
        tmp.Add(New ConversionItem(StringTable.LookupString(73590406), 0.0142537675233002, CType(StringTable.LookupString(73590436), Unit)))
        tmp.Add(New ConversionItem(StringTable.LookupString(73580809), 0.0171180610452709, CType(StringTable.LookupString(73590436), Unit)))
        ' Again the digits 6479891: 0.06479891 × 1000 = 64.79891 and 6.479891 × 10 = 64.79891, so
        ' these three rows are power-of-ten multiples of one another.
        tmp.Add(New ConversionItem(StringTable.LookupString(73590502), 0.06479891, CType(StringTable.LookupString(73590512), Unit)))
        tmp.Add(New ConversionItem(StringTable.LookupString(73580847), 64.79891, CType(StringTable.LookupString(73580870), Unit)))
        tmp.Add(New ConversionItem(StringTable.LookupString(73580875), 6.479891, CType(StringTable.LookupString(73580898), Unit)))
        ' From here to the 61023.74 row, rows come in pairs whose second factor is 1000 times the
        ' first, for example 0.00611025689719688 × 1000 = 6.11025689719688; changing one side of a
        ' pair without the other breaks that ratio.
        tmp.Add(New ConversionItem(StringTable.LookupString(73580919), 0.00611025689719688, CType(StringTable.LookupString(73547412), Unit)))
        tmp.Add(New ConversionItem(StringTable.LookupString(73547428), 6.11025689719688, CType(StringTable.LookupString(73547461), Unit)))
        tmp.Add(New ConversionItem(StringTable.LookupString(73547478), 0.00838641436057614, CType(StringTable.LookupString(73547412), Unit)))
        tmp.Add(New ConversionItem(StringTable.LookupString(73547499), 8.38641436057614, CType(StringTable.LookupString(73547461), Unit)))
        tmp.Add(New ConversionItem(StringTable.LookupString(73547284), 0.027496156037386, CType(StringTable.LookupString(73547305), Unit)))
        tmp.Add(New ConversionItem(StringTable.LookupString(73547321), 27.496156037386, CType(StringTable.LookupString(73547354), Unit)))
        tmp.Add(New ConversionItem(StringTable.LookupString(73547371), 0.0283775932584017, CType(StringTable.LookupString(73547305), Unit)))
        tmp.Add(New ConversionItem(StringTable.LookupString(73547662), 28.3775932584017, CType(StringTable.LookupString(73547354), Unit)))
        tmp.Add(New ConversionItem(StringTable.LookupString(73547693), 0.0353146667214886, CType(StringTable.LookupString(73547707), Unit)))
        tmp.Add(New ConversionItem(StringTable.LookupString(73547720), 35.3146667214886, CType(StringTable.LookupString(73547746), Unit)))
        tmp.Add(New ConversionItem(StringTable.LookupString(73547760), 61.0237440947323, CType(StringTable.LookupString(73547534), Unit)))
        ' The larger factor of a pair is sometimes cut to seven significant digits:
        ' 61.0237440947323 × 1000 = 61023.7440947323, stored here as 61023.74.
        tmp.Add(New ConversionItem(StringTable.LookupString(73547539), 61023.74, CType(StringTable.LookupString(73547573), Unit)))
        ' Plain powers of ten run from 0.001 to the 1.0E-12 row, followed by two rows that share
        ' the digits 2399128 and differ by a factor of 1000.
        tmp.Add(New ConversionItem(StringTable.LookupString(73590276), 0.001, CType(StringTable.LookupString(73590291), Unit)))
        tmp.Add(New ConversionItem(StringTable.LookupString(73547579), 1000000000.0, CType(StringTable.LookupString(73547611), Unit)))
        tmp.Add(New ConversionItem(StringTable.LookupString(73547625), 1000000.0, CType(StringTable.LookupString(73546889), Unit)))
        tmp.Add(New ConversionItem(StringTable.LookupString(73546911), 1.0E-09, CType(StringTable.LookupString(73546942), Unit)))
        tmp.Add(New ConversionItem(StringTable.LookupString(73546956), 1000000.0, CType(StringTable.LookupString(73546976), Unit)))
        tmp.Add(New ConversionItem(StringTable.LookupString(73546997), 1000.0, CType(StringTable.LookupString(73546761), Unit)))
        tmp.Add(New ConversionItem(StringTable.LookupString(73546782), 1.0E-12, CType(StringTable.LookupString(73546801), Unit)))
        tmp.Add(New ConversionItem(StringTable.LookupString(73546822), 2.399128E-13, CType(StringTable.LookupString(73546844), Unit)))
        tmp.Add(New ConversionItem(StringTable.LookupString(73546849), 2.399128E-10, CType(StringTable.LookupString(73546875), Unit)))
        ' The ×1000 pairing resumes: 0.00130795061931439 with 1.30795061931439, then
        ' 35.195079727854 with 35195.08 (rounded), and likewise for the three pairs after those.
        tmp.Add(New ConversionItem(StringTable.LookupString(73547145), 0.00130795061931439, CType(StringTable.LookupString(73547175), Unit)))
        tmp.Add(New ConversionItem(StringTable.LookupString(73547188), 1.30795061931439, CType(StringTable.LookupString(73547214), Unit)))
        tmp.Add(New ConversionItem(StringTable.LookupString(73547228), 35.195079727854, CType(StringTable.LookupString(73547013), Unit)))
        tmp.Add(New ConversionItem(StringTable.LookupString(73547028), 35195.08, CType(StringTable.LookupString(73547065), Unit)))
        tmp.Add(New ConversionItem(StringTable.LookupString(73547081), 33.814022701843, CType(StringTable.LookupString(73547013), Unit)))
        tmp.Add(New ConversionItem(StringTable.LookupString(73547124), 33814.02, CType(StringTable.LookupString(73547065), Unit)))
        tmp.Add(New ConversionItem(StringTable.LookupString(73546387), 0.219969248299088, CType(StringTable.LookupString(73546416), Unit)))
        tmp.Add(New ConversionItem(StringTable.LookupString(73546437), 219.969248299088, CType(StringTable.LookupString(73546470), Unit)))
        tmp.Add(New ConversionItem(StringTable.LookupString(73546484), 0.264172052358148, CType(StringTable.LookupString(73546416), Unit)))
        tmp.Add(New ConversionItem(StringTable.LookupString(73546249), 264.172052358148, CType(StringTable.LookupString(73546470), Unit)))
        ' Factor 1.0; this row's label id is the one passed to RegisterDisplayUnits at the end of
        ' the constructor, so renaming or dropping this row needs that call changed as well.
        tmp.Add(New ConversionItem(StringTable.LookupString(73590311), 1.0, CType(StringTable.LookupString(73590320), Unit)))
        ' Powers of ten measured against the 1.0 row just above: 1000, 100, 1e6 and 1e5.
        tmp.Add(New ConversionItem(StringTable.LookupString(73546282), 1000.0, CType(StringTable.LookupString(73546304), Unit)))
        tmp.Add(New ConversionItem(StringTable.LookupString(73546324), 100.0, CType(StringTable.LookupString(73546338), Unit)))
        tmp.Add(New ConversionItem(StringTable.LookupString(73546358), 1000000.0, CType(StringTable.LookupString(73546632), Unit)))
        tmp.Add(New ConversionItem(StringTable.LookupString(73546653), 100000.0, CType(StringTable.LookupString(73546679), Unit)))
        tmp.Add(New ConversionItem(StringTable.LookupString(73546692), 0.173222869206774, CType(StringTable.LookupString(73546735), Unit)))
        tmp.Add(New ConversionItem(StringTable.LookupString(73546744), 0.237750847850985, CType(StringTable.LookupString(73546735), Unit)))
        tmp.Add(New ConversionItem(StringTable.LookupString(73546531), 0.779502911430482, CType(StringTable.LookupString(73546582), Unit)))
        tmp.Add(New ConversionItem(StringTable.LookupString(73546599), 0.804491236310904, CType(StringTable.LookupString(73546582), Unit)))
        tmp.Add(New ConversionItem(StringTable.LookupString(73545864), 1.00115396087251, CType(StringTable.LookupString(73545909), Unit)))
        tmp.Add(New ConversionItem(StringTable.LookupString(73545915), 1729.9940443877, CType(StringTable.LookupString(73545952), Unit)))
        ' 0.028349523125 reappears scaled further down: 28.349523125 is 1000 times it, and
        ' 2834.9523125 is 100000 times it.
        tmp.Add(New ConversionItem(StringTable.LookupString(73545974), 0.028349523125, CType(StringTable.LookupString(73545756), Unit)))
        tmp.Add(New ConversionItem(StringTable.LookupString(73545761), 6.801412E-12, CType(StringTable.LookupString(73545806), Unit)))
        tmp.Add(New ConversionItem(StringTable.LookupString(73545820), 0.0370797763286114, CType(StringTable.LookupString(73545849), Unit)))
        tmp.Add(New ConversionItem(StringTable.LookupString(73546127), 997.763726631017, CType(StringTable.LookupString(73546175), Unit)))
        tmp.Add(New ConversionItem(StringTable.LookupString(73546191), 958.611418535173, CType(StringTable.LookupString(73546175), Unit)))
        tmp.Add(New ConversionItem(StringTable.LookupString(73546239), 6.23602329144386, CType(StringTable.LookupString(73546018), Unit)))
        tmp.Add(New ConversionItem(StringTable.LookupString(73546032), 7.48915170730604, CType(StringTable.LookupString(73546018), Unit)))
        ' These three share the digits 28349523125: 28349.52 is 1000 times 28.349523125 cut to
        ' seven significant digits, and 2834.9523125 is 100 times it.
        tmp.Add(New ConversionItem(StringTable.LookupString(73546075), 28.349523125, CType(StringTable.LookupString(73546107), Unit)))
        tmp.Add(New ConversionItem(StringTable.LookupString(73545359), 28349.52, CType(StringTable.LookupString(73545396), Unit)))
        tmp.Add(New ConversionItem(StringTable.LookupString(73545401), 2834.9523125, CType(StringTable.LookupString(73545446), Unit)))
        ' These six rows pass Nothing for the Unit, unlike their neighbours, yet they go into the
        ' same list and AddRange call as every other row.
        tmp.Add(New ConversionItem(StringTable.LookupString(73545451), 2.77156590730838, Nothing))
        tmp.Add(New ConversionItem(StringTable.LookupString(73545246), 3.80401356561577, Nothing))
        tmp.Add(New ConversionItem(StringTable.LookupString(73545281), 3.05512844859844, Nothing))
        tmp.Add(New ConversionItem(StringTable.LookupString(73545327), 4.19320718028807, Nothing))
        tmp.Add(New ConversionItem(StringTable.LookupString(73545621), 13.748078018693, Nothing))
        tmp.Add(New ConversionItem(StringTable.LookupString(73545651), 12.4720465828877, Nothing))
        ' Two labels share one Unit lookup here; the next pair does the same, as do two groups of
        ' four rows further down.
        tmp.Add(New ConversionItem(StringTable.LookupString(73545702), 16.0184633739601, CType(StringTable.LookupString(73590654), Unit)))
        tmp.Add(New ConversionItem(StringTable.LookupString(73545475), 17.6573333607443, CType(StringTable.LookupString(73590654), Unit)))
        tmp.Add(New ConversionItem(StringTable.LookupString(73545507), 30511.87, CType(StringTable.LookupString(73545539), Unit)))
        tmp.Add(New ConversionItem(StringTable.LookupString(73545553), 27679.9, CType(StringTable.LookupString(73545539), Unit)))
        ' A base value and three power-of-ten multiples: 0.45359237 × 1e9 = 453592370, stored as
        ' 453592400.0 at seven significant digits, then × 1e6 = 453592.4 and × 1e-9 =
        ' 4.535924E-10.
        tmp.Add(New ConversionItem(StringTable.LookupString(73590772), 0.45359237, CType(StringTable.LookupString(73590546), Unit)))
        tmp.Add(New ConversionItem(StringTable.LookupString(73545598), 453592400.0, CType(StringTable.LookupString(73544865), Unit)))
        tmp.Add(New ConversionItem(StringTable.LookupString(73544887), 453592.4, CType(StringTable.LookupString(73544922), Unit)))
        tmp.Add(New ConversionItem(StringTable.LookupString(73544936), 4.535924E-10, CType(StringTable.LookupString(73544722), Unit)))
        ' Same shape as the four rows above, but with base 0.5: the multiples are 5e8, 5e5 and
        ' 5e-10.
        tmp.Add(New ConversionItem(StringTable.LookupString(73590567), 0.5, CType(StringTable.LookupString(73590546), Unit)))
        tmp.Add(New ConversionItem(StringTable.LookupString(73544736), 500000000.0, CType(StringTable.LookupString(73544865), Unit)))
        tmp.Add(New ConversionItem(StringTable.LookupString(73544782), 500000.0, CType(StringTable.LookupString(73544922), Unit)))
        tmp.Add(New ConversionItem(StringTable.LookupString(73544820), 5.0E-10, CType(StringTable.LookupString(73544722), Unit)))
        tmp.Add(New ConversionItem(StringTable.LookupString(73545105), 1.199564E-10, CType(StringTable.LookupString(73545137), Unit)))
        tmp.Add(New ConversionItem(StringTable.LookupString(73545159), 1.088226E-10, CType(StringTable.LookupString(73545137), Unit)))
        tmp.Add(New ConversionItem(StringTable.LookupString(73545196), 0.593276421257783, CType(StringTable.LookupString(73544969), Unit)))
        tmp.Add(New ConversionItem(StringTable.LookupString(73544991), 0.653975309657196, CType(StringTable.LookupString(73544969), Unit)))
        tmp.Add(New ConversionItem(StringTable.LookupString(73545023), 17597.54, CType(StringTable.LookupString(73545058), Unit)))
        tmp.Add(New ConversionItem(StringTable.LookupString(73545074), 16907.01, CType(StringTable.LookupString(73545058), Unit)))
        tmp.Add(New ConversionItem(StringTable.LookupString(73544357), 15964.22, CType(StringTable.LookupString(73545058), Unit)))
        tmp.Add(New ConversionItem(StringTable.LookupString(73544405), 15337.78, CType(StringTable.LookupString(73545058), Unit)))
        ' 99.7763726631017 here is exactly one tenth of the 997.763726631017 factor given earlier;
        ' the three rows after it reuse the same Unit lookup.
        tmp.Add(New ConversionItem(StringTable.LookupString(73589900), 99.7763726631017, CType(StringTable.LookupString(73589943), Unit)))
        tmp.Add(New ConversionItem(StringTable.LookupString(73544197), 119.826427316897, CType(StringTable.LookupString(73589943), Unit)))
        tmp.Add(New ConversionItem(StringTable.LookupString(73544232), 109.984624149544, CType(StringTable.LookupString(73589943), Unit)))
        tmp.Add(New ConversionItem(StringTable.LookupString(73544278), 132.086026179074, CType(StringTable.LookupString(73589943), Unit)))
        ' Base 500 with multiples of 1000 and 100 (500000 and 50000); the next three rows repeat
        ' that pattern from 453.59237, which is 1000 times the 0.45359237 factor above.
        tmp.Add(New ConversionItem(StringTable.LookupString(73544307), 500.0, CType(StringTable.LookupString(73544598), Unit)))
        tmp.Add(New ConversionItem(StringTable.LookupString(73544602), 500000.0, CType(StringTable.LookupString(73544634), Unit)))
        tmp.Add(New ConversionItem(StringTable.LookupString(73544655), 50000.0, CType(StringTable.LookupString(73544687), Unit)))
        tmp.Add(New ConversionItem(StringTable.LookupString(73544700), 453.59237, CType(StringTable.LookupString(73544598), Unit)))
        tmp.Add(New ConversionItem(StringTable.LookupString(73544476), 453592.4, CType(StringTable.LookupString(73544634), Unit)))
        tmp.Add(New ConversionItem(StringTable.LookupString(73544505), 45359.24, CType(StringTable.LookupString(73544687), Unit)))
        ' Most factors from here to the 100000000.0 row are 1000 times a factor in the earlier
        ' block that starts at 0.00611025689719688: 6.11025689719688 × 1000 = 6110.25689719688,
        ' 1000000000.0 × 1000 = 1000000000000.0, and 100000.0 × 1000 = 100000000.0.
        tmp.Add(New ConversionItem(StringTable.LookupString(73544550), 6110.25689719688, CType(StringTable.LookupString(73544570), Unit)))
        tmp.Add(New ConversionItem(StringTable.LookupString(73543818), 8386.41436057614, CType(StringTable.LookupString(73544570), Unit)))
        tmp.Add(New ConversionItem(StringTable.LookupString(73543854), 27496.16, CType(StringTable.LookupString(73543874), Unit)))
        tmp.Add(New ConversionItem(StringTable.LookupString(73543890), 28377.59, CType(StringTable.LookupString(73543874), Unit)))
        tmp.Add(New ConversionItem(StringTable.LookupString(73543924), 35314.67, CType(StringTable.LookupString(73543681), Unit)))
        tmp.Add(New ConversionItem(StringTable.LookupString(73543702), 61023740.0, CType(StringTable.LookupString(73543715), Unit)))
        tmp.Add(New ConversionItem(StringTable.LookupString(73543728), 1000.0, CType(StringTable.LookupString(73543758), Unit)))
        tmp.Add(New ConversionItem(StringTable.LookupString(73543762), 1000000000000.0, CType(StringTable.LookupString(73543797), Unit)))
        tmp.Add(New ConversionItem(StringTable.LookupString(73543802), 1000000000.0, CType(StringTable.LookupString(73544093), Unit)))
        tmp.Add(New ConversionItem(StringTable.LookupString(73544098), 1.0E-06, CType(StringTable.LookupString(73544132), Unit)))
        tmp.Add(New ConversionItem(StringTable.LookupString(73544137), 2.399128E-07, CType(StringTable.LookupString(73544166), Unit)))
        tmp.Add(New ConversionItem(StringTable.LookupString(73544171), 1307.95061931439, CType(StringTable.LookupString(73543936), Unit)))
        tmp.Add(New ConversionItem(StringTable.LookupString(73543957), 35195080.0, CType(StringTable.LookupString(73543996), Unit)))
        tmp.Add(New ConversionItem(StringTable.LookupString(73544003), 33814020.0, CType(StringTable.LookupString(73543996), Unit)))
        tmp.Add(New ConversionItem(StringTable.LookupString(73544044), 219969.2, CType(StringTable.LookupString(73543296), Unit)))
        tmp.Add(New ConversionItem(StringTable.LookupString(73543317), 264172.1, CType(StringTable.LookupString(73543296), Unit)))
        tmp.Add(New ConversionItem(StringTable.LookupString(73543337), 1000000.0, CType(StringTable.LookupString(73543353), Unit)))
        tmp.Add(New ConversionItem(StringTable.LookupString(73543372), 1000000000.0, CType(StringTable.LookupString(73543353), Unit)))
        tmp.Add(New ConversionItem(StringTable.LookupString(73543385), 100000000.0, CType(StringTable.LookupString(73543414), Unit)))
        ' These Nothing-Unit rows, down to the 101604700.0 row, mirror the run above multiplied by
        ' 1.0160469088, which also appears times 1000 as this block's 1016.0469088 row:
        ' 6110.25689719688 × 1.0160469088 ≈ 6208.3076 and 35314.67 × 1.0160469088 ≈ 35881.36. Not
        ' every row above has a counterpart here.
        tmp.Add(New ConversionItem(StringTable.LookupString(73543418), 6208.30763237077, Nothing))
        tmp.Add(New ConversionItem(StringTable.LookupString(73543206), 8520.99038697931, Nothing))
        tmp.Add(New ConversionItem(StringTable.LookupString(73543234), 28832.97, Nothing))
        tmp.Add(New ConversionItem(StringTable.LookupString(73543276), 35881.36, Nothing))
        tmp.Add(New ConversionItem(StringTable.LookupString(73543554), 62002990.0, Nothing))
        tmp.Add(New ConversionItem(StringTable.LookupString(73543584), 1016.0469088, Nothing))
        tmp.Add(New ConversionItem(StringTable.LookupString(73543623), 1016047000000.0, Nothing))
        tmp.Add(New ConversionItem(StringTable.LookupString(73543651), 1016047000.0, Nothing))
        tmp.Add(New ConversionItem(StringTable.LookupString(73543439), 1.016047E-06, Nothing))
        tmp.Add(New ConversionItem(StringTable.LookupString(73543466), 2.437626E-07, Nothing))
        tmp.Add(New ConversionItem(StringTable.LookupString(73543496), 1328.93918361743, Nothing))
        tmp.Add(New ConversionItem(StringTable.LookupString(73543534), 35759850.0, Nothing))
        tmp.Add(New ConversionItem(StringTable.LookupString(73542807), 34356630.0, Nothing))
        tmp.Add(New ConversionItem(StringTable.LookupString(73542834), 223499.1, Nothing))
        tmp.Add(New ConversionItem(StringTable.LookupString(73542878), 268411.2, Nothing))
        tmp.Add(New ConversionItem(StringTable.LookupString(73542906), 1016047.0, Nothing))
        tmp.Add(New ConversionItem(StringTable.LookupString(73542675), 1016047000.0, Nothing))
        tmp.Add(New ConversionItem(StringTable.LookupString(73542705), 101604700.0, Nothing))
        ' The closing rows are the powers of ten 1e-6, 1 and 1000, then one more row with a Unit,
        ' and finally two rows with none.
        tmp.Add(New ConversionItem(StringTable.LookupString(73542743), 1.0E-06, CType(StringTable.LookupString(73542763), Unit)))
        tmp.Add(New ConversionItem(StringTable.LookupString(73542776), 1.0, CType(StringTable.LookupString(73543065), Unit)))
        tmp.Add(New ConversionItem(StringTable.LookupString(73543087), 1000.0, CType(StringTable.LookupString(73543112), Unit)))
        tmp.Add(New ConversionItem(StringTable.LookupString(73543134), 515.378818393, CType(StringTable.LookupString(73543156), Unit)))
        tmp.Add(New ConversionItem(StringTable.LookupString(73542916), 2.306658726, Nothing))
        tmp.Add(New ConversionItem(StringTable.LookupString(73542928), 5518.0, Nothing))

        ' The whole list goes to the base in one call, before the registry call below reads
        ' harmonisedlist.
        AddRange(tmp)
        ' The label id registered here is the one given to the factor-1.0 row built earlier in
        ' this constructor, so the registered name matches a label used for one of these rows.
        ConversionRegistry.RegisterDisplayUnits(harmonisedlist, {StringTable.LookupString(73590311)})
    End Sub

    ''' <summary>
    ''' Bound to IConversion.Convert, so a call made through the interface lands here and forwards
    ''' every argument unchanged to NumericalConversion.Convert; supressErrDisp stays ByRef, so a
    ''' value the base writes back reaches the caller.
    ''' </summary>
    Public Overloads Function Convert(ByVal parentOption As IConversionHost, ByVal userInput As Object, ByVal convertFrom As Object, ByVal convertTo As Object, ByVal otherArgs() As Object, ByRef supressErrDisp As Boolean) As ConversionResult Implements IConversion.Convert
        Return MyBase.Convert(parentOption, userInput, convertFrom, convertTo, otherArgs, supressErrDisp)
    End Function

    ''' <summary>
    ''' The name is fetched from StringTable on every read; GetConversionInfo uses it as the source
    ''' name.
    ''' </summary>
    Public ReadOnly Property Name() As String Implements IConversion.Name
        Get
            Return StringTable.LookupString(73542965)
        End Get
    End Property

    ''' <summary>
    ''' Assembles what a host shows for this conversion: Name as the source, a second looked-up
    ''' string as the target, the display names as options, and a default row picked from
    ''' harmonisedlist.
    ''' </summary>
    Public Function GetConversionInfo() As ConversionPair Implements IConversion.GetConversionInfo
        Dim i As New ConversionPair
        Dim description As String = StringTable.LookupString(73542971)
        i.SetSourceName(Name)
        i.SetTargetName(description)
        i.SetOptions(GetConvertFromList.ToList)
        ' List.Find returns the first row whose Unit name, trimmed of surrounding white space,
        ' equals the looked-up string, or Nothing if no row matches; because several rows share a
        ' Unit, the earliest of them in list order wins.
        i.SetItem(harmonisedlist.Find(Function(item) item.GetUnit().Name.Trim = StringTable.LookupString(73590055)))
        Return i
    End Function

    ''' <summary>
    ''' Calls BuildDisplayNames on harmonisedlist each time instead of keeping a copy in this class.
    ''' </summary>
    Public Function GetConvertFromList() As String() Implements IConversion.GetConvertFromList
        Return ConversionItem.BuildDisplayNames(harmonisedlist)
    End Function

    ''' <summary>
    ''' Returns exactly the source-side list, so any unit that can be picked as a source can also be
    ''' picked as a target.
    ''' </summary>
    Public Function GetConvertToList() As String() Implements IConversion.GetConvertToList
        Return GetConvertFromList()
    End Function

    ''' <summary>
    ''' Nothing to set up, since the table is complete once the constructor finishes.
    ''' </summary>
    Public Sub Initialize(ByRef ParentOption As IConversionHost) Implements IConversion.Initialize

    End Sub

    ''' <summary>
    ''' No supplementary text for this conversion.
    ''' </summary>
    Public ReadOnly Property GetExtraInfo() As String Implements IConversion.GetExtraInfo
        Get
            Return String.Empty
        End Get
    End Property

    ''' <summary>
    ''' True tells the host that requests for this conversion may be saved; BeforeSave and AfterOpen
    ''' below add nothing to that process.
    ''' </summary>
    Public ReadOnly Property SupportsSave() As Boolean Implements IConversion.SupportsSave
        Get
            Return True
        End Get
    End Property

    ''' <summary>
    ''' Both override flags return False, so the host's own open and save handling applies.
    ''' </summary>
    Public ReadOnly Property OverrideDefaultOpen() As Boolean Implements IConversion.OverrideDefaultOpen
        Get
            Return False
        End Get
    End Property

    Public ReadOnly Property OverrideDefaultSave() As Boolean Implements IConversion.OverrideDefaultSave
        Get
            Return False
        End Get
    End Property

    Public Sub BeforeSave(ByRef userInput As ConversionRequest, ByVal parentOption As IConversionHost) Implements IConversion.BeforeSave
        ' nothing to see here
    End Sub

    Public Sub AfterOpen(ByVal parentOption As ConversionRequest, ByVal parentForm As IConversionHost) Implements IConversion.AfterOpen
        ' nothing to see here
    End Sub

    ''' <summary>
    ''' Every value comes from the constructor's table, so no network access is needed.
    ''' </summary>
    Public ReadOnly Property NeedsInternet() As Boolean Implements IConversion.NeedsInternet
        Get
            Return False
        End Get
    End Property


    ''' <summary>
    ''' Returns Nothing rather than an empty array, so a caller must check for Nothing before
    ''' reading any extra argument names.
    ''' </summary>
    Public Function DefineOtherArgs() As String() Implements IConversion.DefineOtherArgs
        Return Nothing
    End Function

    ''' <summary>
    ''' Nothing to release, matching the empty Initialize.
    ''' </summary>
    Public Sub DeInitialize(ByRef ParentOption As IConversionHost) Implements IConversion.DeInitialize

    End Sub

#End Region


End Class
End Namespace
