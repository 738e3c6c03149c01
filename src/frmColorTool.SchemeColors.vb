Imports System
Imports System.Collections


Imports System.Drawing

Imports SystemUI
Imports ESRI.ArcGIS.Carto
Imports ESRI.ArcGIS.Display
Imports ESRI.ArcGIS.Geodatabase
Imports ESRI.ArcGIS.Catalog
Imports ESRI.ArcGIS.DataSourcesRaster
Imports ESRI.ArcGIS.Framework
Imports ESRI.ArcGIS.esriSystem
Imports ESRI.ArcGIS.CatalogUI

Partial Public Class frmColorTool
    Inherits System.Windows.Forms.Form

#Region "SPECIALIZED COLOR RAMPS"


    ''' <summary>
    ''' Fills the slot arrays from color3 up to the largest class count the named scheme offers,
    ''' then calls groupBoxSetup with that count. Every scheme below rewrites color3 through color8.
    ''' Only the schemes that reach nine or ten classes write color9 and color10, so a scheme that
    ''' stops short leaves those arrays holding an earlier scheme's entries. For example, picking
    ''' "Set3" (ten classes) and then "Set2" (eight) leaves Set3's nine- and ten-class lists in
    ''' color9 and color10.
    ''' </summary>
    Sub getRamp(ByVal colorName As String)
        ' Any exception raised while filling the arrays or inside groupBoxSetup ends the method
        ' without a message. Slots assigned before the failure keep their new values, and a
        ' throwing fill never reaches groupBoxSetup, so the arrays can end up holding part of the
        ' new scheme and part of the old one. Each colorN array needs room for index N-1, or the
        ' first write past its end stops the scheme there.
        Try
            ' colorName has to equal one of the Case labels below. A name that matches none of
            ' them writes no slot and does not call groupBoxSetup, so the previous scheme's lists
            ' stay as they were.
            Select Case colorName

                ' Each larger list is the previous one with one entry appended at the end, so
                ' class k keeps the same colour whatever the count. Eight is the largest count
                ' here, so color9 and color10 are not written.
                Case "Accent"
                    ' Each entry is one comma-separated string holding the 1-based class number
                    ' and then three colour components from 0 to 255. The class number is always
                    ' the array index plus one: "1,127,201,127" sits at index 0 and
                    ' "8,102,102,102" at index 7. Keep that number in step with the index when
                    ' entries are inserted or moved.
                    color3(0) = "1,127,201,127"
                    ' color3 holds the first three Accent entries. Every larger list below begins
                    ' with these same three strings, so changing the colour of class 1, 2 or 3
                    ' means editing it in all six arrays from color3 through color8.
                    color3(1) = "2,190,174,212"
                    color3(2) = "3,253,192,134"

                    ' color4 adds 255,255,153 at index 3. Because the Accent lists only grow at
                    ' the end, a given index holds the same string in every array that reaches it.
                    ' For example, index 3 holds "4,255,255,153" in color4, color5, color6, color7
                    ' and color8.
                    color4(0) = "1,127,201,127"
                    color4(1) = "2,190,174,212"
                    color4(2) = "3,253,192,134"
                    color4(3) = "4,255,255,153"

                    ' color5 fills indices 0 through 4 and writes nothing above them. If a colorN
                    ' array has more than N slots, getRamp never writes the slots past index N-1,
                    ' so they keep whatever strings they held before.
                    color5(0) = "1,127,201,127"
                    color5(1) = "2,190,174,212"
                    color5(2) = "3,253,192,134"
                    color5(3) = "4,255,255,153"
                    color5(4) = "5,56,108,176"

                    ' Every entry in this method has exactly four comma-separated fields and no
                    ' spaces. New entries should keep that shape so they match all the others.
                    color6(0) = "1,127,201,127"
                    color6(1) = "2,190,174,212"
                    color6(2) = "3,253,192,134"
                    color6(3) = "4,255,255,153"
                    color6(4) = "5,56,108,176"
                    color6(5) = "6,240,2,127"

                    ' color7 appends 191,91,23. Filling the Accent lists writes 3 + 4 + 5 + 6 + 7
                    ' + 8 = 33 array slots before groupBoxSetup runs.
                    color7(0) = "1,127,201,127"
                    color7(1) = "2,190,174,212"
                    color7(2) = "3,253,192,134"
                    color7(3) = "4,255,255,153"
                    color7(4) = "5,56,108,176"
                    color7(5) = "6,240,2,127"
                    color7(6) = "7,191,91,23"

                    ' color8 is color7 with 102,102,102 added at index 7. That is the one Accent
                    ' entry whose three components are equal.
                    color8(0) = "1,127,201,127"
                    color8(1) = "2,190,174,212"
                    color8(2) = "3,253,192,134"
                    color8(3) = "4,255,255,153"
                    color8(4) = "5,56,108,176"
                    color8(5) = "6,240,2,127"
                    color8(6) = "7,191,91,23"
                    color8(7) = "8,102,102,102"

                    ' Each Case makes this call as its last step, so every array up to this count
                    ' already holds this scheme's entries when it runs. The argument matches the
                    ' highest colorN written above, which is 8 here. Keep the two in step whenever
                    ' a count is added to or removed from a scheme.
                    groupBoxSetup(8)

                ' Here each class count has its own list, and it is not a prefix of the next
                ' larger one. color4 ends at 33,113,181, while color5 replaces that entry with
                ' 49,130,189 and then adds 8,81,156. A new count has to be written out in full; it
                ' cannot be built by extending the count below it.
                Case "Blues"
                    ' In this scheme the component values fall from index 0 to the last index, so
                    ' class 1 is the lightest and the highest class the darkest. For three classes
                    ' that runs from 222,235,247 down to 49,130,189.
                    color3(0) = "1,222,235,247"
                    ' Class 2 of the three-class list, 158,202,225, carries on into larger counts.
                    ' It sits at index 2 of color6 and color7 and at index 3 of color8 and color9.
                    color3(1) = "2,158,202,225"
                    ' The darkest three-class entry, 49,130,189, comes back at index 3 of color5
                    ' and index 4 of color6. There it is no longer the last entry, because those
                    ' counts add the darker 8,81,156 after it.
                    color3(2) = "3,49,130,189"

                    ' A larger count can also start lighter. Class 1 is 222,235,247 for three
                    ' classes, 239,243,255 for four to seven, and 247,251,255 for eight and nine.
                    ' The last entry moves from 49,130,189 (three) to 33,113,181 (four), 8,81,156
                    ' (five and six), 8,69,148 (seven and eight) and 8,48,107 (nine).
                    color4(0) = "1,239,243,255"
                    color4(1) = "2,189,215,231"
                    color4(2) = "3,107,174,214"
                    color4(3) = "4,33,113,181"

                    ' color5 is color4's first three entries, then color3's last entry, then a
                    ' darker one. Every light-to-dark scheme in this method builds color5 this
                    ' way, so in each of them color5(3) equals color3(2).
                    color5(0) = "1,239,243,255"
                    color5(1) = "2,189,215,231"
                    color5(2) = "3,107,174,214"
                    color5(3) = "4,49,130,189"
                    color5(4) = "5,8,81,156"

                    ' color6 keeps color5's first entry and moves color5's last three entries to
                    ' indices 3 to 5. Index 1 gets the new 198,219,239, and index 2 takes color3's
                    ' middle entry, 158,202,225.
                    color6(0) = "1,239,243,255"
                    color6(1) = "2,198,219,239"
                    color6(2) = "3,158,202,225"
                    color6(3) = "4,107,174,214"
                    color6(4) = "5,49,130,189"
                    color6(5) = "6,8,81,156"

                    ' color7 shares its first four entries with color6 and gives the dark end
                    ' three entries: 66,146,198, 33,113,181 and 8,69,148. The middle one of these
                    ' repeats color4's darkest entry.
                    color7(0) = "1,239,243,255"
                    color7(1) = "2,198,219,239"
                    color7(2) = "3,158,202,225"
                    color7(3) = "4,107,174,214"
                    color7(4) = "5,66,146,198"
                    color7(5) = "6,33,113,181"
                    color7(6) = "7,8,69,148"

                    ' color8 drops color7's first entry, 239,243,255, and puts two lighter entries
                    ' in front: 247,251,255 and color3's first entry, 222,235,247. So color8(2)
                    ' through color8(7) equal color7(1) through color7(6).
                    color8(0) = "1,247,251,255"
                    color8(1) = "2,222,235,247"
                    color8(2) = "3,198,219,239"
                    color8(3) = "4,158,202,225"
                    color8(4) = "5,107,174,214"
                    color8(5) = "6,66,146,198"
                    color8(6) = "7,33,113,181"
                    color8(7) = "8,8,69,148"

                    ' color9 starts with the same seven entries as color8. An edit to the light
                    ' end of the eight-class list has to be copied here as well, or the two counts
                    ' drift apart.
                    color9(0) = "1,247,251,255"
                    color9(1) = "2,222,235,247"
                    color9(2) = "3,198,219,239"
                    color9(3) = "4,158,202,225"
                    color9(4) = "5,107,174,214"
                    color9(5) = "6,66,146,198"
                    color9(6) = "7,33,113,181"
                    ' color9 repeats color8's first seven entries and then ends with 8,81,156 and
                    ' 8,48,107 in place of color8's last entry, 8,69,148. The other light-to-dark
                    ' schemes follow the same rule, with two exceptions: in Greys and RdPu, color9
                    ' is color8 with one darker entry appended.
                    color9(7) = "8,8,81,156"
                    ' The entry above, 8,81,156, is also the last entry of color5 and color6. In
                    ' every light-to-dark scheme here, color9(7) equals color5's last entry. The
                    ' new darkest class, 8,48,107, appears in no other Blues list.
                    color9(8) = "9,8,48,107"

                    ' Blues writes 3 + 4 + ... + 9 = 42 slots and passes 9, so color10 is left
                    ' untouched. If BrBG ran earlier, its ten-class list is still in color10 after
                    ' Blues is chosen.
                    groupBoxSetup(9)

                ' In this scheme, odd counts place one middle entry, 245,245,245, at index (count
                ' - 1) / 2. That is index 1 for 3 classes, 2 for 5, 3 for 7 and 4 for 9. Even
                ' counts have no middle entry, so color5 is color4 with this entry inserted at
                ' index 2, color7 is color6 with it at index 3, and color9 is color8 with it at
                ' index 4.
                Case "BrBG"
                    ' color3's outer entries, 216,179,101 and 90,180,172, are not the ends of the
                    ' larger lists. They move inward to indices 1 and 4 of color6 and indices 1
                    ' and 5 of color7.
                    color3(0) = "1,216,179,101"
                    color3(1) = "2,245,245,245"
                    color3(2) = "3,90,180,172"

                    ' color4 has no middle entry; its halves are 166,97,26, 223,194,125 and
                    ' 128,205,193, 1,133,113. Its inner pair returns in color8 at indices 2 and 5.
                    ' Its outer pair is used only by color4 and color5.
                    color4(0) = "1,166,97,26"
                    color4(1) = "2,223,194,125"
                    color4(2) = "3,128,205,193"
                    color4(3) = "4,1,133,113"

                    ' Worked check of the middle-index rule for five classes: (5 - 1) / 2 = 2, and
                    ' index 2 holds "3,245,245,245". Removing that entry leaves exactly color4's
                    ' four colours.
                    color5(0) = "1,166,97,26"
                    color5(1) = "2,223,194,125"
                    color5(2) = "3,245,245,245"
                    color5(3) = "4,128,205,193"
                    color5(4) = "5,1,133,113"

                    ' color6 brings new ends, 140,81,10 and 1,102,94. They remain the ends of
                    ' color7, color8 and color9 and become the second and ninth entries of
                    ' color10.
                    color6(0) = "1,140,81,10"
                    color6(1) = "2,216,179,101"
                    color6(2) = "3,246,232,195"
                    color6(3) = "4,199,234,229"
                    color6(4) = "5,90,180,172"
                    color6(5) = "6,1,102,94"

                    color7(0) = "1,140,81,10"
                    color7(1) = "2,216,179,101"
                    color7(2) = "3,246,232,195"
                    color7(3) = "4,245,245,245"
                    color7(4) = "5,199,234,229"
                    color7(5) = "6,90,180,172"
                    color7(6) = "7,1,102,94"

                    ' color8 keeps color6's ends, and its inner pair 246,232,195 and 199,234,229
                    ' moves to indices 3 and 4. It places two entries between each end and that
                    ' pair: 191,129,45 and 223,194,125 on one side, 128,205,193 and 53,151,143 on
                    ' the other.
                    color8(0) = "1,140,81,10"
                    color8(1) = "2,191,129,45"
                    color8(2) = "3,223,194,125"
                    color8(3) = "4,246,232,195"
                    color8(4) = "5,199,234,229"
                    color8(5) = "6,128,205,193"
                    color8(6) = "7,53,151,143"
                    color8(7) = "8,1,102,94"

                    ' color9 is color8 with 245,245,245 inserted at index (9 - 1) / 2 = 4. That
                    ' pushes color8's last four entries up one index and changes their class
                    ' fields from 5-8 to 6-9.
                    color9(0) = "1,140,81,10"
                    color9(1) = "2,191,129,45"
                    color9(2) = "3,223,194,125"
                    color9(3) = "4,246,232,195"
                    color9(4) = "5,245,245,245"
                    color9(5) = "6,199,234,229"
                    color9(6) = "7,128,205,193"
                    color9(7) = "8,53,151,143"
                    color9(8) = "9,1,102,94"

                    ' color10 is color8 with one entry added at each end: 84,48,5 first and
                    ' 0,60,48 last. It is not color9 extended, because color9's middle entry
                    ' 245,245,245 does not appear in it. PiYG, PRGn, PuOr, RdBu, RdGy, RdYlBu,
                    ' RdYlGn and Spectral build their ten-class lists the same way.
                    color10(0) = "1,84,48,5"
                    color10(1) = "2,140,81,10"
                    color10(2) = "3,191,129,45"
                    color10(3) = "4,223,194,125"
                    color10(4) = "5,246,232,195"
                    color10(5) = "6,199,234,229"
                    color10(6) = "7,128,205,193"
                    color10(7) = "8,53,151,143"
                    color10(8) = "9,1,102,94"
                    color10(9) = "10,0,60,48"

                    ' Ten classes is the most any scheme here offers. This scheme therefore
                    ' overwrites every slot array from color3 to color10.
                    groupBoxSetup(10)

                Case "BuGn"
                    ' Each three-class entry reappears in larger lists. 229,245,249 is index 1 of
                    ' color8 and color9. 153,216,201 sits in color6 through color9. 44,162,95 is
                    ' the fourth entry of color5 and the fifth of color6.
                    color3(0) = "1,229,245,249"
                    color3(1) = "2,153,216,201"
                    color3(2) = "3,44,162,95"

                    ' color4 ends at 35,139,69. It returns as the sixth entry of color7 and the
                    ' seventh of color8 and color9.
                    color4(0) = "1,237,248,251"
                    color4(1) = "2,178,226,226"
                    color4(2) = "3,102,194,164"
                    color4(3) = "4,35,139,69"

                    color5(0) = "1,237,248,251"
                    color5(1) = "2,178,226,226"
                    color5(2) = "3,102,194,164"
                    color5(3) = "4,44,162,95"
                    color5(4) = "5,0,109,44"

                    color6(0) = "1,237,248,251"
                    color6(1) = "2,204,236,230"
                    color6(2) = "3,153,216,201"
                    color6(3) = "4,102,194,164"
                    color6(4) = "5,44,162,95"
                    color6(5) = "6,0,109,44"

                    ' color7's darkest entry, 0,88,36, remains the last entry of color8 but not of
                    ' color9. color9 ends with 0,109,44 and 0,68,27 instead.
                    color7(0) = "1,237,248,251"
                    color7(1) = "2,204,236,230"
                    color7(2) = "3,153,216,201"
                    color7(3) = "4,102,194,164"
                    color7(4) = "5,65,174,118"
                    color7(5) = "6,35,139,69"
                    color7(6) = "7,0,88,36"

                    ' As in Blues, color8 drops color7's first entry, 237,248,251, and puts
                    ' 247,252,253 and color3's first entry, 229,245,249, in front. So color8(2)
                    ' through color8(7) equal color7(1) through color7(6).
                    color8(0) = "1,247,252,253"
                    color8(1) = "2,229,245,249"
                    color8(2) = "3,204,236,230"
                    color8(3) = "4,153,216,201"
                    color8(4) = "5,102,194,164"
                    color8(5) = "6,65,174,118"
                    color8(6) = "7,35,139,69"
                    color8(7) = "8,0,88,36"

                    color9(0) = "1,247,252,253"
                    color9(1) = "2,229,245,249"
                    color9(2) = "3,204,236,230"
                    color9(3) = "4,153,216,201"
                    color9(4) = "5,102,194,164"
                    color9(5) = "6,65,174,118"
                    color9(6) = "7,35,139,69"
                    color9(7) = "8,0,109,44"
                    color9(8) = "9,0,68,27"

                    groupBoxSetup(9)

                Case "BuPu"
                    ' The three-class light entry 224,236,244 returns only as the second entry of
                    ' color8 and color9, after the lighter 247,252,253.
                    color3(0) = "1,224,236,244"
                    color3(1) = "2,158,188,218"
                    color3(2) = "3,136,86,167"

                    ' color4 to color7 all begin with 237,248,251, and color8 and color9 with
                    ' 247,252,253. These are the same first entries BuGn uses, so the two schemes
                    ' first differ at index 1.
                    color4(0) = "1,237,248,251"
                    color4(1) = "2,179,205,227"
                    color4(2) = "3,140,150,198"
                    color4(3) = "4,136,65,157"

                    color5(0) = "1,237,248,251"
                    color5(1) = "2,179,205,227"
                    color5(2) = "3,140,150,198"
                    color5(3) = "4,136,86,167"
                    color5(4) = "5,129,15,124"

                    ' color6 puts 191,211,230 and color3's middle entry, 158,188,218, at indices 1
                    ' and 2. It moves color5's last three entries to indices 3 to 5.
                    color6(0) = "1,237,248,251"
                    color6(1) = "2,191,211,230"
                    color6(2) = "3,158,188,218"
                    color6(3) = "4,140,150,198"
                    color6(4) = "5,136,86,167"
                    color6(5) = "6,129,15,124"

                    ' color7 replaces color6's two darkest entries with three: 140,107,177,
                    ' 136,65,157 and 110,1,107. The middle one of these is color4's last entry.
                    color7(0) = "1,237,248,251"
                    color7(1) = "2,191,211,230"
                    color7(2) = "3,158,188,218"
                    color7(3) = "4,140,150,198"
                    color7(4) = "5,140,107,177"
                    color7(5) = "6,136,65,157"
                    color7(6) = "7,110,1,107"

                    color8(0) = "1,247,252,253"
                    color8(1) = "2,224,236,244"
                    color8(2) = "3,191,211,230"
                    color8(3) = "4,158,188,218"
                    color8(4) = "5,140,150,198"
                    color8(5) = "6,140,107,177"
                    color8(6) = "7,136,65,157"
                    color8(7) = "8,110,1,107"

                    color9(0) = "1,247,252,253"
                    color9(1) = "2,224,236,244"
                    color9(2) = "3,191,211,230"
                    color9(3) = "4,158,188,218"
                    color9(4) = "5,140,150,198"
                    color9(5) = "6,140,107,177"
                    color9(6) = "7,136,65,157"
                    ' 129,15,124 is the last entry of color5 and color6. Here it sits one place in
                    ' from the end, because the new darkest class, 77,0,75, follows it.
                    color9(7) = "8,129,15,124"
                    color9(8) = "9,77,0,75"

                    groupBoxSetup(9)

                ' The lists are appended one entry at a time, as in Accent, and stop at eight, so
                ' color9 and color10 are not written. The eighth entry, 102,102,102, is the same
                ' as Accent's.
                Case "Dark2"
                    ' Dark2 fills the same 33 slots as Accent, color3 to color8. Its class 1 to 3
                    ' entries, 27,158,119, 217,95,2 and 117,112,179, repeat unchanged in all six
                    ' lists.
                    color3(0) = "1,27,158,119"
                    color3(1) = "2,217,95,2"
                    color3(2) = "3,117,112,179"

                    color4(0) = "1,27,158,119"
                    color4(1) = "2,217,95,2"
                    color4(2) = "3,117,112,179"
                    color4(3) = "4,231,41,138"

                    color5(0) = "1,27,158,119"
                    color5(1) = "2,217,95,2"
                    color5(2) = "3,117,112,179"
                    color5(3) = "4,231,41,138"
                    color5(4) = "5,102,166,30"

                    color6(0) = "1,27,158,119"
                    color6(1) = "2,217,95,2"
                    color6(2) = "3,117,112,179"
                    color6(3) = "4,231,41,138"
                    color6(4) = "5,102,166,30"
                    color6(5) = "6,230,171,2"

                    color7(0) = "1,27,158,119"
                    color7(1) = "2,217,95,2"
                    color7(2) = "3,117,112,179"
                    color7(3) = "4,231,41,138"
                    color7(4) = "5,102,166,30"
                    color7(5) = "6,230,171,2"
                    color7(6) = "7,166,118,29"

                    color8(0) = "1,27,158,119"
                    color8(1) = "2,217,95,2"
                    color8(2) = "3,117,112,179"
                    color8(3) = "4,231,41,138"
                    color8(4) = "5,102,166,30"
                    color8(5) = "6,230,171,2"
                    color8(6) = "7,166,118,29"
                    color8(7) = "8,102,102,102"

                    groupBoxSetup(8)

                Case "GnBu"
                    ' The three-class entries return later. 224,243,219 is index 1 of color8 and
                    ' color9. 168,221,181 is index 2 of color6 and color7 and index 3 of color8
                    ' and color9. 67,162,202 is color5(3) and color6(4).
                    color3(0) = "1,224,243,219"
                    color3(1) = "2,168,221,181"
                    color3(2) = "3,67,162,202"

                    ' color4's darkest entry, 43,140,190, is also color7(5), color8(6) and
                    ' color9(6). The same triple is PuBu's three-class darkest entry.
                    color4(0) = "1,240,249,232"
                    color4(1) = "2,186,228,188"
                    color4(2) = "3,123,204,196"
                    color4(3) = "4,43,140,190"

                    color5(0) = "1,240,249,232"
                    color5(1) = "2,186,228,188"
                    color5(2) = "3,123,204,196"
                    color5(3) = "4,67,162,202"
                    color5(4) = "5,8,104,172"

                    color6(0) = "1,240,249,232"
                    color6(1) = "2,204,235,197"
                    color6(2) = "3,168,221,181"
                    color6(3) = "4,123,204,196"
                    color6(4) = "5,67,162,202"
                    color6(5) = "6,8,104,172"

                    color7(0) = "1,240,249,232"
                    color7(1) = "2,204,235,197"
                    color7(2) = "3,168,221,181"
                    color7(3) = "4,123,204,196"
                    color7(4) = "5,78,179,211"
                    color7(5) = "6,43,140,190"
                    color7(6) = "7,8,88,158"

                    ' color8 follows the Blues rule. It takes color7 without its first entry,
                    ' 240,249,232, shifted up one index, behind 247,252,240 and color3's first
                    ' entry, 224,243,219.
                    color8(0) = "1,247,252,240"
                    color8(1) = "2,224,243,219"
                    color8(2) = "3,204,235,197"
                    color8(3) = "4,168,221,181"
                    color8(4) = "5,123,204,196"
                    color8(5) = "6,78,179,211"
                    color8(6) = "7,43,140,190"
                    color8(7) = "8,8,88,158"

                    color9(0) = "1,247,252,240"
                    color9(1) = "2,224,243,219"
                    color9(2) = "3,204,235,197"
                    color9(3) = "4,168,221,181"
                    color9(4) = "5,123,204,196"
                    color9(5) = "6,78,179,211"
                    color9(6) = "7,43,140,190"
                    ' 8,104,172 is color5's last entry. The new class 9, 8,64,129, has lower
                    ' second and third components than color8's last entry, 8,88,158.
                    color9(7) = "8,8,104,172"
                    color9(8) = "9,8,64,129"

                    groupBoxSetup(9)

                Case "Greens"
                    ' Greens shares whole entries with BuGn. 35,139,69 ends color4 in both schemes
                    ' and sits at color7(5), color8(6) and color9(6) in both. Both color9 lists
                    ' end with 0,109,44 and 0,68,27.
                    color3(0) = "1,229,245,224"
                    color3(1) = "2,161,217,155"
                    color3(2) = "3,49,163,84"

                    color4(0) = "1,237,248,233"
                    color4(1) = "2,186,228,179"
                    color4(2) = "3,116,196,118"
                    color4(3) = "4,35,139,69"

                    ' color5 is color4's first three entries, then color3's last, 49,163,84, then
                    ' 0,109,44. The same 49,163,84 is also YlGn's three-class darkest entry and
                    ' YlGn's color5(3).
                    color5(0) = "1,237,248,233"
                    color5(1) = "2,186,228,179"
                    color5(2) = "3,116,196,118"
                    color5(3) = "4,49,163,84"
                    color5(4) = "5,0,109,44"

                    color6(0) = "1,237,248,233"
                    color6(1) = "2,199,233,192"
                    color6(2) = "3,161,217,155"
                    color6(3) = "4,116,196,118"
                    color6(4) = "5,49,163,84"
                    color6(5) = "6,0,109,44"

                    color7(0) = "1,237,248,233"
                    color7(1) = "2,199,233,192"
                    color7(2) = "3,161,217,155"
                    color7(3) = "4,116,196,118"
                    color7(4) = "5,65,171,93"
                    color7(5) = "6,35,139,69"
                    color7(6) = "7,0,90,50"

                    ' color8 puts 247,252,245 and color3's first entry, 229,245,224, in front of
                    ' color7's entries 1 to 6, dropping color7's first entry, 237,248,233.
                    color8(0) = "1,247,252,245"
                    color8(1) = "2,229,245,224"
                    color8(2) = "3,199,233,192"
                    color8(3) = "4,161,217,155"
                    color8(4) = "5,116,196,118"
                    color8(5) = "6,65,171,93"
                    color8(6) = "7,35,139,69"
                    color8(7) = "8,0,90,50"

                    color9(0) = "1,247,252,245"
                    color9(1) = "2,229,245,224"
                    color9(2) = "3,199,233,192"
                    color9(3) = "4,161,217,155"
                    color9(4) = "5,116,196,118"
                    color9(5) = "6,65,171,93"
                    color9(6) = "7,35,139,69"
                    color9(7) = "8,0,109,44"
                    color9(8) = "9,0,68,27"

                    groupBoxSetup(9)


                ' All three components are equal in every entry of this scheme.
                Case "Greys"
                    ' Three-class Greys runs 240, 189, 99. The light end is 247 for four to seven
                    ' classes and 255 for eight and nine. The dark end is 82 for four classes, 37
                    ' for five to eight, and 0 for nine.
                    color3(0) = "1,240,240,240"
                    color3(1) = "2,189,189,189"
                    color3(2) = "3,99,99,99"

                    color4(0) = "1,247,247,247"
                    color4(1) = "2,204,204,204"
                    color4(2) = "3,150,150,150"
                    color4(3) = "4,82,82,82"

                    ' color5 follows the rule shared by the light-to-dark schemes: color4's first
                    ' three greys, then color3's darkest, 99, then 37.
                    color5(0) = "1,247,247,247"
                    color5(1) = "2,204,204,204"
                    color5(2) = "3,150,150,150"
                    color5(3) = "4,99,99,99"
                    color5(4) = "5,37,37,37"

                    color6(0) = "1,247,247,247"
                    color6(1) = "2,217,217,217"
                    color6(2) = "3,189,189,189"
                    color6(3) = "4,150,150,150"
                    color6(4) = "5,99,99,99"
                    color6(5) = "6,37,37,37"

                    ' Compared with color6, the only new values in color7 are 115 and 82. Together
                    ' they take the place of 99.
                    color7(0) = "1,247,247,247"
                    color7(1) = "2,217,217,217"
                    color7(2) = "3,189,189,189"
                    color7(3) = "4,150,150,150"
                    color7(4) = "5,115,115,115"
                    color7(5) = "6,82,82,82"
                    color7(6) = "7,37,37,37"

                    ' color8 begins with 255,255,255 and ends with color7's darkest, 37,37,37. Its
                    ' indices 2 to 7 are color7's indices 1 to 6.
                    color8(0) = "1,255,255,255"
                    color8(1) = "2,240,240,240"
                    color8(2) = "3,217,217,217"
                    color8(3) = "4,189,189,189"
                    color8(4) = "5,150,150,150"
                    color8(5) = "6,115,115,115"
                    color8(6) = "7,82,82,82"
                    color8(7) = "8,37,37,37"

                    color9(0) = "1,255,255,255"
                    color9(1) = "2,240,240,240"
                    color9(2) = "3,217,217,217"
                    color9(3) = "4,189,189,189"
                    color9(4) = "5,150,150,150"
                    color9(5) = "6,115,115,115"
                    color9(6) = "7,82,82,82"
                    color9(7) = "8,37,37,37"
                    ' Class 9 of Greys is 0,0,0, the only entry in this method whose three
                    ' components are all zero.
                    color9(8) = "9,0,0,0"

                    groupBoxSetup(9)


                Case "Oranges"
                    ' 230,85,13 ends color3 and then sits at color5(3) and color6(4). Those are
                    ' the positions the shared ramp rules give color3's last entry.
                    color3(0) = "1,254,230,206"
                    color3(1) = "2,253,174,107"
                    color3(2) = "3,230,85,13"

                    color4(0) = "1,254,237,222"
                    color4(1) = "2,253,190,133"
                    color4(2) = "3,253,141,60"
                    ' color4 ends at 217,71,1, while color7, color8 and color9 use 217,72,1 at the
                    ' positions that follow it. The two strings differ in their middle component,
                    ' so they are separate entries.
                    color4(3) = "4,217,71,1"

                    color5(0) = "1,254,237,222"
                    color5(1) = "2,253,190,133"
                    color5(2) = "3,253,141,60"
                    color5(3) = "4,230,85,13"
                    color5(4) = "5,166,54,3"

                    color6(0) = "1,254,237,222"
                    color6(1) = "2,253,208,162"
                    color6(2) = "3,253,174,107"
                    color6(3) = "4,253,141,60"
                    color6(4) = "5,230,85,13"
                    color6(5) = "6,166,54,3"

                    color7(0) = "1,254,237,222"
                    color7(1) = "2,253,208,162"
                    color7(2) = "3,253,174,107"
                    color7(3) = "4,253,141,60"
                    color7(4) = "5,241,105,19"
                    color7(5) = "6,217,72,1"
                    color7(6) = "7,140,45,4"

                    ' color8 drops color7's first entry, 254,237,222. It places 255,245,235 and
                    ' color3's first entry, 254,230,206, in front and keeps color7(1) to color7(6)
                    ' at indices 2 to 7.
                    color8(0) = "1,255,245,235"
                    color8(1) = "2,254,230,206"
                    color8(2) = "3,253,208,162"
                    color8(3) = "4,253,174,107"
                    color8(4) = "5,253,141,60"
                    color8(5) = "6,241,105,19"
                    color8(6) = "7,217,72,1"
                    color8(7) = "8,140,45,4"

                    color9(0) = "1,255,245,235"
                    color9(1) = "2,254,230,206"
                    color9(2) = "3,253,208,162"
                    color9(3) = "4,253,174,107"
                    color9(4) = "5,253,141,60"
                    color9(5) = "6,241,105,19"
                    color9(6) = "7,217,72,1"
                    ' 166,54,3 repeats color5's and color6's darkest entry. The new class 9,
                    ' 127,39,4, has lower first and second components than color8's last entry,
                    ' 140,45,4.
                    color9(7) = "8,166,54,3"
                    color9(8) = "9,127,39,4"

                    groupBoxSetup(9)


                Case "OrRd"
                    ' The three-class entries carry forward. 254,232,200 becomes color8(1).
                    ' 253,187,132 sits at index 2 of color6 and color7 and index 3 of color8 and
                    ' color9. 227,74,51 is color5(3) and color6(4).
                    color3(0) = "1,254,232,200"
                    color3(1) = "2,253,187,132"
                    color3(2) = "3,227,74,51"

                    color4(0) = "1,254,240,217"
                    color4(1) = "2,253,204,138"
                    color4(2) = "3,252,141,89"
                    color4(3) = "4,215,48,31"

                    color5(0) = "1,254,240,217"
                    color5(1) = "2,253,204,138"
                    color5(2) = "3,252,141,89"
                    color5(3) = "4,227,74,51"
                    ' 179,0,0 ends color5 and color6 and returns as color9(7). Its last two
                    ' components are zero, as are those of 153,0,0 and 127,0,0 further on.
                    color5(4) = "5,179,0,0"

                    color6(0) = "1,254,240,217"
                    color6(1) = "2,253,212,158"
                    color6(2) = "3,253,187,132"
                    color6(3) = "4,252,141,89"
                    color6(4) = "5,227,74,51"
                    color6(5) = "6,179,0,0"

                    color7(0) = "1,254,240,217"
                    color7(1) = "2,253,212,158"
                    color7(2) = "3,253,187,132"
                    color7(3) = "4,252,141,89"
                    color7(4) = "5,239,101,72"
                    color7(5) = "6,215,48,31"
                    color7(6) = "7,153,0,0"

                    color8(0) = "1,255,247,236"
                    color8(1) = "2,254,232,200"
                    color8(2) = "3,253,212,158"
                    color8(3) = "4,253,187,132"
                    color8(4) = "5,252,141,89"
                    color8(5) = "6,239,101,72"
                    color8(6) = "7,215,48,31"
                    color8(7) = "8,153,0,0"

                    color9(0) = "1,255,247,236"
                    color9(1) = "2,254,232,200"
                    color9(2) = "3,253,212,158"
                    color9(3) = "4,253,187,132"
                    color9(4) = "5,252,141,89"
                    color9(5) = "6,239,101,72"
                    color9(6) = "7,215,48,31"
                    color9(7) = "8,179,0,0"
                    ' The two darkest nine-class entries, 179,0,0 and 127,0,0, stand where color8
                    ' has 153,0,0. So 153,0,0 appears only in color7 and color8.
                    color9(8) = "9,127,0,0"

                    groupBoxSetup(9)


                ' The lists are appended one entry at a time and run to ten, so every slot array
                ' through color10 is rewritten. color10 is color9 plus 106,61,154.
                Case "Paired"
                    ' Paired writes 3 + 4 + ... + 10 = 52 slots, the largest number any Case
                    ' writes. It ends by passing 10, so every slot array is refreshed.
                    color3(0) = "1,166,206,227"
                    color3(1) = "2,31,120,180"
                    color3(2) = "3,178,223,138"

                    color4(0) = "1,166,206,227"
                    color4(1) = "2,31,120,180"
                    color4(2) = "3,178,223,138"
                    color4(3) = "4,51,160,44"

                    color5(0) = "1,166,206,227"
                    color5(1) = "2,31,120,180"
                    color5(2) = "3,178,223,138"
                    color5(3) = "4,51,160,44"
                    color5(4) = "5,251,154,153"

                    color6(0) = "1,166,206,227"
                    color6(1) = "2,31,120,180"
                    color6(2) = "3,178,223,138"
                    color6(3) = "4,51,160,44"
                    color6(4) = "5,251,154,153"
                    color6(5) = "6,227,26,28"

                    color7(0) = "1,166,206,227"
                    color7(1) = "2,31,120,180"
                    color7(2) = "3,178,223,138"
                    color7(3) = "4,51,160,44"
                    color7(4) = "5,251,154,153"
                    color7(5) = "6,227,26,28"
                    color7(6) = "7,253,191,111"

                    color8(0) = "1,166,206,227"
                    color8(1) = "2,31,120,180"
                    color8(2) = "3,178,223,138"
                    color8(3) = "4,51,160,44"
                    color8(4) = "5,251,154,153"
                    color8(5) = "6,227,26,28"
                    color8(6) = "7,253,191,111"
                    ' 255,127,0 at index 7 is also Set1's fifth entry. The two schemes store it
                    ' with different class numbers, 8 here and 5 there, because the class number
                    ' always follows the index.
                    color8(7) = "8,255,127,0"

                    color9(0) = "1,166,206,227"
                    color9(1) = "2,31,120,180"
                    color9(2) = "3,178,223,138"
                    color9(3) = "4,51,160,44"
                    color9(4) = "5,251,154,153"
                    color9(5) = "6,227,26,28"
                    color9(6) = "7,253,191,111"
                    color9(7) = "8,255,127,0"
                    color9(8) = "9,202,178,214"

                    color10(0) = "1,166,206,227"
                    color10(1) = "2,31,120,180"
                    color10(2) = "3,178,223,138"
                    color10(3) = "4,51,160,44"
                    color10(4) = "5,251,154,153"
                    color10(5) = "6,227,26,28"
                    color10(6) = "7,253,191,111"
                    color10(7) = "8,255,127,0"
                    color10(8) = "9,202,178,214"
                    color10(9) = "10,106,61,154"

                    groupBoxSetup(10)



                ' The lists are appended one entry at a time and stop at nine, so color10 keeps
                ' whatever an earlier scheme left in it.
                Case "Pastel1"
                    ' Pastel1 writes 42 slots, color3 through color9. Choosing it after a
                    ' ten-class scheme such as BrBG leaves BrBG's ten entries in color10.
                    color3(0) = "1,251,180,174"
                    color3(1) = "2,179,205,227"
                    color3(2) = "3,204,235,197"

                    color4(0) = "1,251,180,174"
                    color4(1) = "2,179,205,227"
                    color4(2) = "3,204,235,197"
                    color4(3) = "4,222,203,228"

                    color5(0) = "1,251,180,174"
                    color5(1) = "2,179,205,227"
                    color5(2) = "3,204,235,197"
                    color5(3) = "4,222,203,228"
                    color5(4) = "5,254,217,166"

                    color6(0) = "1,251,180,174"
                    color6(1) = "2,179,205,227"
                    color6(2) = "3,204,235,197"
                    color6(3) = "4,222,203,228"
                    color6(4) = "5,254,217,166"
                    color6(5) = "6,255,255,204"

                    color7(0) = "1,251,180,174"
                    color7(1) = "2,179,205,227"
                    color7(2) = "3,204,235,197"
                    color7(3) = "4,222,203,228"
                    color7(4) = "5,254,217,166"
                    color7(5) = "6,255,255,204"
                    color7(6) = "7,229,216,189"

                    color8(0) = "1,251,180,174"
                    color8(1) = "2,179,205,227"
                    color8(2) = "3,204,235,197"
                    color8(3) = "4,222,203,228"
                    color8(4) = "5,254,217,166"
                    color8(5) = "6,255,255,204"
                    color8(6) = "7,229,216,189"
                    color8(7) = "8,253,218,236"

                    color9(0) = "1,251,180,174"
                    color9(1) = "2,179,205,227"
                    color9(2) = "3,204,235,197"
                    color9(3) = "4,222,203,228"
                    color9(4) = "5,254,217,166"
                    color9(5) = "6,255,255,204"
                    color9(6) = "7,229,216,189"
                    color9(7) = "8,253,218,236"
                    ' The ninth entry, 242,242,242, has three equal components. It is written only
                    ' in color9, since the Pastel1 lists grow by one entry per count.
                    color9(8) = "9,242,242,242"

                    groupBoxSetup(9)

                ' The lists are appended one entry at a time and stop at eight, so color9 and
                ' color10 keep whatever an earlier scheme left in them.
                Case "Pastel2"
                    ' Pastel2 writes the same 33 slots as Accent and Dark2, color3 through color8.
                    ' Its first three entries repeat unchanged in all six lists.
                    color3(0) = "1,179,226,205"
                    color3(1) = "2,253,205,172"
                    color3(2) = "3,203,213,232"

                    color4(0) = "1,179,226,205"
                    color4(1) = "2,253,205,172"
                    color4(2) = "3,203,213,232"
                    color4(3) = "4,244,202,228"

                    color5(0) = "1,179,226,205"
                    color5(1) = "2,253,205,172"
                    color5(2) = "3,203,213,232"
                    color5(3) = "4,244,202,228"
                    color5(4) = "5,230,245,201"

                    color6(0) = "1,179,226,205"
                    color6(1) = "2,253,205,172"
                    color6(2) = "3,203,213,232"
                    color6(3) = "4,244,202,228"
                    color6(4) = "5,230,245,201"
                    color6(5) = "6,255,242,174"

                    color7(0) = "1,179,226,205"
                    color7(1) = "2,253,205,172"
                    color7(2) = "3,203,213,232"
                    color7(3) = "4,244,202,228"
                    color7(4) = "5,230,245,201"
                    color7(5) = "6,255,242,174"
                    color7(6) = "7,241,226,204"

                    color8(0) = "1,179,226,205"
                    color8(1) = "2,253,205,172"
                    color8(2) = "3,203,213,232"
                    color8(3) = "4,244,202,228"
                    color8(4) = "5,230,245,201"
                    color8(5) = "6,255,242,174"
                    color8(6) = "7,241,226,204"
                    ' 204,204,204 is the one Pastel2 entry with equal components. Like Accent's
                    ' and Dark2's 102,102,102 and Set2's 179,179,179, it is the eighth and last
                    ' entry.
                    color8(7) = "8,204,204,204"

                    groupBoxSetup(8)

                Case "PiYG"
                    ' The odd-count middle here is 247,247,247, the same value PRGn, PuOr and RdBu
                    ' use. It sits at index 1 of color3, 2 of color5, 3 of color7 and 4 of color9.
                    color3(0) = "1,233,163,201"
                    color3(1) = "2,247,247,247"
                    color3(2) = "3,161,215,106"

                    ' color4 and color5 share their ends, 208,28,139 and 77,172,38, which appear
                    ' in no other PiYG list. color6 to color9 start with 197,27,125 and end with
                    ' 77,146,33.
                    color4(0) = "1,208,28,139"
                    color4(1) = "2,241,182,218"
                    color4(2) = "3,184,225,134"
                    color4(3) = "4,77,172,38"

                    color5(0) = "1,208,28,139"
                    color5(1) = "2,241,182,218"
                    color5(2) = "3,247,247,247"
                    color5(3) = "4,184,225,134"
                    color5(4) = "5,77,172,38"

                    ' color6 places color3's outer entries, 233,163,201 and 161,215,106, at
                    ' indices 1 and 4. The pair 253,224,239 and 230,245,208 sits closest to the
                    ' centre.
                    color6(0) = "1,197,27,125"
                    color6(1) = "2,233,163,201"
                    color6(2) = "3,253,224,239"
                    color6(3) = "4,230,245,208"
                    color6(4) = "5,161,215,106"
                    color6(5) = "6,77,146,33"

                    color7(0) = "1,197,27,125"
                    color7(1) = "2,233,163,201"
                    color7(2) = "3,253,224,239"
                    color7(3) = "4,247,247,247"
                    color7(4) = "5,230,245,208"
                    color7(5) = "6,161,215,106"
                    color7(6) = "7,77,146,33"

                    ' color8 keeps color6's ends and moves its two central entries to indices 3
                    ' and 4. It adds 222,119,174 and 241,182,218 on one side and 184,225,134 and
                    ' 127,188,65 on the other. 241,182,218 and 184,225,134 are color4's inner
                    ' pair.
                    color8(0) = "1,197,27,125"
                    color8(1) = "2,222,119,174"
                    color8(2) = "3,241,182,218"
                    color8(3) = "4,253,224,239"
                    color8(4) = "5,230,245,208"
                    color8(5) = "6,184,225,134"
                    color8(6) = "7,127,188,65"
                    color8(7) = "8,77,146,33"

                    color9(0) = "1,197,27,125"
                    color9(1) = "2,222,119,174"
                    color9(2) = "3,241,182,218"
                    color9(3) = "4,253,224,239"
                    color9(4) = "5,247,247,247"
                    color9(5) = "6,230,245,208"
                    color9(6) = "7,184,225,134"
                    color9(7) = "8,127,188,65"
                    color9(8) = "9,77,146,33"

                    ' 142,1,82 at class 1 and 39,100,25 at class 10 appear nowhere else in PiYG.
                    ' Every entry between them carries a class number one higher than it has in
                    ' color8.
                    color10(0) = "1,142,1,82"
                    color10(1) = "2,197,27,125"
                    color10(2) = "3,222,119,174"
                    color10(3) = "4,241,182,218"
                    color10(4) = "5,253,224,239"
                    color10(5) = "6,230,245,208"
                    color10(6) = "7,184,225,134"
                    color10(7) = "8,127,188,65"
                    color10(8) = "9,77,146,33"
                    color10(9) = "10,39,100,25"

                    groupBoxSetup(10)

                Case "PRGn"
                    ' PRGn is built the same way as PiYG. color3's outer pair reappears at indices
                    ' 1 and 4 of color6, and color4's inner pair at indices 2 and 5 of color8.
                    ' 247,247,247 is inserted at the odd-count middle index.
                    color3(0) = "1,175,141,195"
                    color3(1) = "2,247,247,247"
                    color3(2) = "3,127,191,123"

                    color4(0) = "1,123,50,148"
                    color4(1) = "2,194,165,207"
                    color4(2) = "3,166,219,160"
                    color4(3) = "4,0,136,55"

                    color5(0) = "1,123,50,148"
                    color5(1) = "2,194,165,207"
                    color5(2) = "3,247,247,247"
                    color5(3) = "4,166,219,160"
                    color5(4) = "5,0,136,55"

                    color6(0) = "1,118,42,131"
                    color6(1) = "2,175,141,195"
                    color6(2) = "3,231,212,232"
                    color6(3) = "4,217,240,211"
                    color6(4) = "5,127,191,123"
                    color6(5) = "6,27,120,55"

                    color7(0) = "1,118,42,131"
                    color7(1) = "2,175,141,195"
                    color7(2) = "3,231,212,232"
                    color7(3) = "4,247,247,247"
                    color7(4) = "5,217,240,211"
                    color7(5) = "6,127,191,123"
                    color7(6) = "7,27,120,55"

                    color8(0) = "1,118,42,131"
                    color8(1) = "2,153,112,171"
                    color8(2) = "3,194,165,207"
                    color8(3) = "4,231,212,232"
                    color8(4) = "5,217,240,211"
                    color8(5) = "6,166,219,160"
                    color8(6) = "7,90,174,97"
                    color8(7) = "8,27,120,55"

                    color9(0) = "1,118,42,131"
                    color9(1) = "2,153,112,171"
                    color9(2) = "3,194,165,207"
                    color9(3) = "4,231,212,232"
                    color9(4) = "5,247,247,247"
                    color9(5) = "6,217,240,211"
                    color9(6) = "7,166,219,160"
                    color9(7) = "8,90,174,97"
                    color9(8) = "9,27,120,55"

                    color10(0) = "1,64,0,75"
                    color10(1) = "2,118,42,131"
                    color10(2) = "3,153,112,171"
                    color10(3) = "4,194,165,207"
                    color10(4) = "5,231,212,232"
                    color10(5) = "6,217,240,211"
                    color10(6) = "7,166,219,160"
                    color10(7) = "8,90,174,97"
                    color10(8) = "9,27,120,55"
                    ' PRGn's class 10, 0,68,27, is the same triple as the ninth class of BuGn and
                    ' Greens.
                    color10(9) = "10,0,68,27"

                    groupBoxSetup(10)


                Case "PuBu"
                    ' PuBu follows the shared light-to-dark rules. 236,231,242 returns as
                    ' color8(1). 166,189,219 sits at index 2 of color6 and color7 and index 3 of
                    ' color8 and color9. 43,140,190 is color5(3) and color6(4).
                    color3(0) = "1,236,231,242"
                    color3(1) = "2,166,189,219"
                    color3(2) = "3,43,140,190"

                    color4(0) = "1,241,238,246"
                    color4(1) = "2,189,201,225"
                    color4(2) = "3,116,169,207"
                    ' color4 ends with 5,112,176, which returns as color7(5), color8(6) and
                    ' color9(6). In the string "4,5,112,176", the first field is the class and the
                    ' 5 that follows is the first colour component.
                    color4(3) = "4,5,112,176"

                    color5(0) = "1,241,238,246"
                    color5(1) = "2,189,201,225"
                    color5(2) = "3,116,169,207"
                    color5(3) = "4,43,140,190"
                    color5(4) = "5,4,90,141"

                    color6(0) = "1,241,238,246"
                    color6(1) = "2,208,209,230"
                    color6(2) = "3,166,189,219"
                    color6(3) = "4,116,169,207"
                    color6(4) = "5,43,140,190"
                    color6(5) = "6,4,90,141"

                    color7(0) = "1,241,238,246"
                    color7(1) = "2,208,209,230"
                    color7(2) = "3,166,189,219"
                    color7(3) = "4,116,169,207"
                    color7(4) = "5,54,144,192"
                    color7(5) = "6,5,112,176"
                    color7(6) = "7,3,78,123"

                    ' color8 replaces color7's first entry, 241,238,246, with two lighter ones,
                    ' 255,247,251 and 236,231,242, and keeps color7's other six entries at indices
                    ' 2 to 7. 255,247,251 also opens PuBuGn's color8 and color9.
                    color8(0) = "1,255,247,251"
                    color8(1) = "2,236,231,242"
                    color8(2) = "3,208,209,230"
                    color8(3) = "4,166,189,219"
                    color8(4) = "5,116,169,207"
                    color8(5) = "6,54,144,192"
                    color8(6) = "7,5,112,176"
                    color8(7) = "8,3,78,123"

                    color9(0) = "1,255,247,251"
                    color9(1) = "2,236,231,242"
                    color9(2) = "3,208,209,230"
                    color9(3) = "4,166,189,219"
                    color9(4) = "5,116,169,207"
                    color9(5) = "6,54,144,192"
                    color9(6) = "7,5,112,176"
                    color9(7) = "8,4,90,141"
                    color9(8) = "9,2,56,88"

                    groupBoxSetup(9)

                Case "PuBuGn"
                    ' PuBuGn holds several entries at the same index as PuBu, among them
                    ' 166,189,219, 208,209,230 and 54,144,192. Each scheme has its own copies, so
                    ' an edit to one scheme does not carry over to the other.
                    color3(0) = "1,236,226,240"
                    color3(1) = "2,166,189,219"
                    color3(2) = "3,28,144,153"

                    color4(0) = "1,246,239,247"
                    color4(1) = "2,189,201,225"
                    color4(2) = "3,103,169,207"
                    ' color4 ends with 2,129,138, which returns as color7(5), color8(6) and
                    ' color9(6). color5's darkest entry, 1,108,89, becomes color9(7).
                    color4(3) = "4,2,129,138"

                    color5(0) = "1,246,239,247"
                    color5(1) = "2,189,201,225"
                    color5(2) = "3,103,169,207"
                    color5(3) = "4,28,144,153"
                    color5(4) = "5,1,108,89"

                    color6(0) = "1,246,239,247"
                    color6(1) = "2,208,209,230"
                    color6(2) = "3,166,189,219"
                    color6(3) = "4,103,169,207"
                    color6(4) = "5,28,144,153"
                    color6(5) = "6,1,108,89"

                    color7(0) = "1,246,239,247"
                    color7(1) = "2,208,209,230"
                    color7(2) = "3,166,189,219"
                    color7(3) = "4,103,169,207"
                    color7(4) = "5,54,144,192"
                    color7(5) = "6,2,129,138"
                    color7(6) = "7,1,100,80"

                    color8(0) = "1,255,247,251"
                    color8(1) = "2,236,226,240"
                    color8(2) = "3,208,209,230"
                    color8(3) = "4,166,189,219"
                    color8(4) = "5,103,169,207"
                    color8(5) = "6,54,144,192"
                    color8(6) = "7,2,129,138"
                    color8(7) = "8,1,100,80"

                    color9(0) = "1,255,247,251"
                    color9(1) = "2,236,226,240"
                    color9(2) = "3,208,209,230"
                    color9(3) = "4,166,189,219"
                    color9(4) = "5,103,169,207"
                    color9(5) = "6,54,144,192"
                    color9(6) = "7,2,129,138"
                    color9(7) = "8,1,108,89"
                    color9(8) = "9,1,70,54"

                    ' PuBuGn's highest class is 9, at index 8 of color9, so the argument here is
                    ' 9.
                    groupBoxSetup(9)
                Case "PuOr"
                    ' PuOr's odd-count middle is 247,247,247. color3's outer pair, 241,163,64 and
                    ' 153,142,195, moves to indices 1 and 4 of color6.
                    color3(0) = "1,241,163,64"
                    color3(1) = "2,247,247,247"
                    color3(2) = "3,153,142,195"

                    color4(0) = "1,230,97,1"
                    color4(1) = "2,253,184,99"
                    color4(2) = "3,178,171,210"
                    color4(3) = "4,94,60,153"

                    color5(0) = "1,230,97,1"
                    color5(1) = "2,253,184,99"
                    color5(2) = "3,247,247,247"
                    color5(3) = "4,178,171,210"
                    color5(4) = "5,94,60,153"

                    color6(0) = "1,179,88,6"
                    color6(1) = "2,241,163,64"
                    color6(2) = "3,254,224,182"
                    color6(3) = "4,216,218,235"
                    color6(4) = "5,153,142,195"
                    color6(5) = "6,84,39,136"

                    color7(0) = "1,179,88,6"
                    color7(1) = "2,241,163,64"
                    color7(2) = "3,254,224,182"
                    color7(3) = "4,247,247,247"
                    color7(4) = "5,216,218,235"
                    color7(5) = "6,153,142,195"
                    color7(6) = "7,84,39,136"

                    ' color8 keeps color6's ends, 179,88,6 and 84,39,136, and moves its central
                    ' pair to indices 3 and 4. color4's inner pair, 253,184,99 and 178,171,210,
                    ' sits at indices 2 and 5.
                    color8(0) = "1,179,88,6"
                    color8(1) = "2,224,130,20"
                    color8(2) = "3,253,184,99"
                    color8(3) = "4,254,224,182"
                    color8(4) = "5,216,218,235"
                    color8(5) = "6,178,171,210"
                    color8(6) = "7,128,115,172"
                    color8(7) = "8,84,39,136"

                    color9(0) = "1,179,88,6"
                    color9(1) = "2,224,130,20"
                    color9(2) = "3,253,184,99"
                    color9(3) = "4,254,224,182"
                    color9(4) = "5,247,247,247"
                    color9(5) = "6,216,218,235"
                    color9(6) = "7,178,171,210"
                    color9(7) = "8,128,115,172"
                    color9(8) = "9,84,39,136"

                    ' The added ends, 127,59,8 and 45,0,75, appear only in color10. Every entry
                    ' between them has a class field one higher than in color8; for example,
                    ' 179,88,6 is class 1 there and class 2 here.
                    color10(0) = "1,127,59,8"
                    color10(1) = "2,179,88,6"
                    color10(2) = "3,224,130,20"
                    color10(3) = "4,253,184,99"
                    color10(4) = "5,254,224,182"
                    color10(5) = "6,216,218,235"
                    color10(6) = "7,178,171,210"
                    color10(7) = "8,128,115,172"
                    color10(8) = "9,84,39,136"
                    color10(9) = "10,45,0,75"

                    groupBoxSetup(10)
                Case "PuRd"
                    ' The three-class entries reappear in larger lists. 231,225,239 is color8(1)
                    ' and color9(1). 201,148,199 is at color6(2), color7(2), color8(3) and
                    ' color9(3). 221,28,119 is at color5(3) and color6(4).
                    color3(0) = "1,231,225,239"
                    color3(1) = "2,201,148,199"
                    color3(2) = "3,221,28,119"

                    color4(0) = "1,241,238,246"
                    color4(1) = "2,215,181,216"
                    color4(2) = "3,223,101,176"
                    color4(3) = "4,206,18,86"

                    color5(0) = "1,241,238,246"
                    color5(1) = "2,215,181,216"
                    color5(2) = "3,223,101,176"
                    color5(3) = "4,221,28,119"
                    color5(4) = "5,152,0,67"

                    color6(0) = "1,241,238,246"
                    color6(1) = "2,212,185,218"
                    color6(2) = "3,201,148,199"
                    color6(3) = "4,223,101,176"
                    color6(4) = "5,221,28,119"
                    color6(5) = "6,152,0,67"

                    color7(0) = "1,241,238,246"
                    color7(1) = "2,212,185,218"
                    color7(2) = "3,201,148,199"
                    color7(3) = "4,223,101,176"
                    ' color7 differs from color6 from index 4 on. 231,41,138, 206,18,86 and
                    ' 145,0,63 stand where color6 has 221,28,119 and 152,0,67. 206,18,86 is
                    ' color4's last entry.
                    color7(4) = "5,231,41,138"
                    color7(5) = "6,206,18,86"
                    color7(6) = "7,145,0,63"

                    color8(0) = "1,247,244,249"
                    color8(1) = "2,231,225,239"
                    color8(2) = "3,212,185,218"
                    color8(3) = "4,201,148,199"
                    color8(4) = "5,223,101,176"
                    color8(5) = "6,231,41,138"
                    color8(6) = "7,206,18,86"
                    color8(7) = "8,145,0,63"

                    color9(0) = "1,247,244,249"
                    color9(1) = "2,231,225,239"
                    color9(2) = "3,212,185,218"
                    color9(3) = "4,201,148,199"
                    color9(4) = "5,223,101,176"
                    color9(5) = "6,231,41,138"
                    color9(6) = "7,206,18,86"
                    ' 152,0,67 is the darkest entry of color5 and color6. Class 9 adds 103,0,31,
                    ' which is also the first entry of RdBu's and RdGy's ten-class lists.
                    color9(7) = "8,152,0,67"
                    color9(8) = "9,103,0,31"

                    groupBoxSetup(9)
                Case "Purples"
                    ' Purples follows the same construction. 239,237,245 returns as color8(1),
                    ' 188,189,220 sits in color6 through color9, and 117,107,177 is color5(3) and
                    ' color6(4).
                    color3(0) = "1,239,237,245"
                    color3(1) = "2,188,189,220"
                    color3(2) = "3,117,107,177"

                    color4(0) = "1,242,240,247"
                    color4(1) = "2,203,201,226"
                    color4(2) = "3,158,154,200"
                    ' 106,81,163 ends color4 and returns as color7(5), color8(6) and color9(6).
                    color4(3) = "4,106,81,163"

                    color5(0) = "1,242,240,247"
                    color5(1) = "2,203,201,226"
                    color5(2) = "3,158,154,200"
                    color5(3) = "4,117,107,177"
                    color5(4) = "5,84,39,143"

                    color6(0) = "1,242,240,247"
                    color6(1) = "2,218,218,235"
                    color6(2) = "3,188,189,220"
                    color6(3) = "4,158,154,200"
                    color6(4) = "5,117,107,177"
                    color6(5) = "6,84,39,143"

                    color7(0) = "1,242,240,247"
                    color7(1) = "2,218,218,235"
                    color7(2) = "3,188,189,220"
                    color7(3) = "4,158,154,200"
                    color7(4) = "5,128,125,186"
                    color7(5) = "6,106,81,163"
                    color7(6) = "7,74,20,134"

                    ' The lightest Purples entry, 252,251,253, occurs only in color8 and color9.
                    ' For four to seven classes the light end is 242,240,247.
                    color8(0) = "1,252,251,253"
                    color8(1) = "2,239,237,245"
                    color8(2) = "3,218,218,235"
                    color8(3) = "4,188,189,220"
                    color8(4) = "5,158,154,200"
                    color8(5) = "6,128,125,186"
                    color8(6) = "7,106,81,163"
                    color8(7) = "8,74,20,134"

                    color9(0) = "1,252,251,253"
                    color9(1) = "2,239,237,245"
                    color9(2) = "3,218,218,235"
                    color9(3) = "4,188,189,220"
                    color9(4) = "5,158,154,200"
                    color9(5) = "6,128,125,186"
                    color9(6) = "7,106,81,163"
                    ' As in the other light-to-dark schemes, color9(7) reuses color5's darkest
                    ' entry, 84,39,143. Class 9 gets the new 63,0,125.
                    color9(7) = "8,84,39,143"
                    color9(8) = "9,63,0,125"

                    groupBoxSetup(9)

                Case "RdBu"
                    ' RdBu's three-class outer entries, 239,138,98 and 103,169,207, move to
                    ' indices 1 and 4 of color6. In color7 they sit at indices 1 and 5, on either
                    ' side of the inserted 247,247,247.
                    color3(0) = "1,239,138,98"
                    color3(1) = "2,247,247,247"
                    color3(2) = "3,103,169,207"

                    ' color4's ends, 202,0,32 and 5,113,176, are used only by color4 and color5.
                    ' Its inner pair, 244,165,130 and 146,197,222, reappears in color8, color9 and
                    ' color10.
                    color4(0) = "1,202,0,32"
                    color4(1) = "2,244,165,130"
                    color4(2) = "3,146,197,222"
                    color4(3) = "4,5,113,176"

                    color5(0) = "1,202,0,32"
                    color5(1) = "2,244,165,130"
                    color5(2) = "3,247,247,247"
                    color5(3) = "4,146,197,222"
                    color5(4) = "5,5,113,176"

                    color6(0) = "1,178,24,43"
                    color6(1) = "2,239,138,98"
                    color6(2) = "3,253,219,199"
                    color6(3) = "4,209,229,240"
                    color6(4) = "5,103,169,207"
                    color6(5) = "6,33,102,172"

                    color7(0) = "1,178,24,43"
                    color7(1) = "2,239,138,98"
                    color7(2) = "3,253,219,199"
                    color7(3) = "4,247,247,247"
                    color7(4) = "5,209,229,240"
                    color7(5) = "6,103,169,207"
                    color7(6) = "7,33,102,172"

                    color8(0) = "1,178,24,43"
                    color8(1) = "2,214,96,77"
                    color8(2) = "3,244,165,130"
                    color8(3) = "4,253,219,199"
                    color8(4) = "5,209,229,240"
                    color8(5) = "6,146,197,222"
                    color8(6) = "7,67,147,195"
                    color8(7) = "8,33,102,172"

                    color9(0) = "1,178,24,43"
                    color9(1) = "2,214,96,77"
                    color9(2) = "3,244,165,130"
                    color9(3) = "4,253,219,199"
                    color9(4) = "5,247,247,247"
                    color9(5) = "6,209,229,240"
                    color9(6) = "7,146,197,222"
                    color9(7) = "8,67,147,195"
                    color9(8) = "9,33,102,172"

                    ' 103,0,31 at class 1 and 5,48,97 at class 10 are new at ten classes. Tracing
                    ' the shift: color8(0), 178,24,43, becomes color10(1), and its class field
                    ' changes from 1 to 2.
                    color10(0) = "1,103,0,31"
                    color10(1) = "2,178,24,43"
                    color10(2) = "3,214,96,77"
                    color10(3) = "4,244,165,130"
                    color10(4) = "5,253,219,199"
                    color10(5) = "6,209,229,240"
                    color10(6) = "7,146,197,222"
                    color10(7) = "8,67,147,195"
                    color10(8) = "9,33,102,172"
                    color10(9) = "10,5,48,97"

                    groupBoxSetup(10)

                ' The odd-count middle entry here is 255,255,255. At every count, the entries
                ' before the middle match RdBu's at the same count. From the middle on, the
                ' entries are greys with three equal components.
                Case "RdGy"
                    color3(0) = "1,239,138,98"
                    color3(1) = "2,255,255,255"
                    color3(2) = "3,153,153,153"

                    ' color4 ends with 186,186,186 and 64,64,64, and color5 keeps both after the
                    ' 255,255,255 middle. So color5 is color4 with that middle inserted at index
                    ' 2.
                    color4(0) = "1,202,0,32"
                    color4(1) = "2,244,165,130"
                    color4(2) = "3,186,186,186"
                    color4(3) = "4,64,64,64"

                    color5(0) = "1,202,0,32"
                    color5(1) = "2,244,165,130"
                    color5(2) = "3,255,255,255"
                    color5(3) = "4,186,186,186"
                    color5(4) = "5,64,64,64"

                    color6(0) = "1,178,24,43"
                    color6(1) = "2,239,138,98"
                    color6(2) = "3,253,219,199"
                    color6(3) = "4,224,224,224"
                    color6(4) = "5,153,153,153"
                    color6(5) = "6,77,77,77"

                    color7(0) = "1,178,24,43"
                    color7(1) = "2,239,138,98"
                    color7(2) = "3,253,219,199"
                    color7(3) = "4,255,255,255"
                    color7(4) = "5,224,224,224"
                    color7(5) = "6,153,153,153"
                    color7(6) = "7,77,77,77"

                    ' color8's second half, 224,224,224, 186,186,186, 135,135,135 and 77,77,77,
                    ' falls through equal components. color10 keeps these four and adds 26,26,26
                    ' at the end.
                    color8(0) = "1,178,24,43"
                    color8(1) = "2,214,96,77"
                    color8(2) = "3,244,165,130"
                    color8(3) = "4,253,219,199"
                    color8(4) = "5,224,224,224"
                    color8(5) = "6,186,186,186"
                    color8(6) = "7,135,135,135"
                    color8(7) = "8,77,77,77"

                    color9(0) = "1,178,24,43"
                    color9(1) = "2,214,96,77"
                    color9(2) = "3,244,165,130"
                    color9(3) = "4,253,219,199"
                    color9(4) = "5,255,255,255"
                    color9(5) = "6,224,224,224"
                    color9(6) = "7,186,186,186"
                    color9(7) = "8,135,135,135"
                    color9(8) = "9,77,77,77"

                    color10(0) = "1,103,0,31"
                    color10(1) = "2,178,24,43"
                    color10(2) = "3,214,96,77"
                    color10(3) = "4,244,165,130"
                    color10(4) = "5,253,219,199"
                    color10(5) = "6,224,224,224"
                    color10(6) = "7,186,186,186"
                    color10(7) = "8,135,135,135"
                    color10(8) = "9,77,77,77"
                    color10(9) = "10,26,26,26"

                    groupBoxSetup(10)


                ' color9 is color8 with 73,0,106 appended, so color8's last entry, 122,1,119,
                ' carries over unchanged at index 7.
                Case "RdPu"
                    ' RdPu's three-class entries follow the shared pattern. 253,224,221 reappears
                    ' as color8(1) and color9(1), 250,159,181 sits in color6 through color9, and
                    ' 197,27,138 is color5(3) and color6(4).
                    color3(0) = "1,253,224,221"
                    color3(1) = "2,250,159,181"
                    color3(2) = "3,197,27,138"

                    color4(0) = "1,254,235,226"
                    color4(1) = "2,251,180,185"
                    color4(2) = "3,247,104,161"
                    ' color4's last entry, 174,1,126, returns at color7(5), color8(6) and
                    ' color9(6). 122,1,119 is the last entry of color5 through color8.
                    color4(3) = "4,174,1,126"

                    color5(0) = "1,254,235,226"
                    color5(1) = "2,251,180,185"
                    color5(2) = "3,247,104,161"
                    color5(3) = "4,197,27,138"
                    color5(4) = "5,122,1,119"

                    color6(0) = "1,254,235,226"
                    color6(1) = "2,252,197,192"
                    color6(2) = "3,250,159,181"
                    color6(3) = "4,247,104,161"
                    color6(4) = "5,197,27,138"
                    color6(5) = "6,122,1,119"

                    color7(0) = "1,254,235,226"
                    color7(1) = "2,252,197,192"
                    color7(2) = "3,250,159,181"
                    color7(3) = "4,247,104,161"
                    color7(4) = "5,221,52,151"
                    color7(5) = "6,174,1,126"
                    color7(6) = "7,122,1,119"

                    ' color8 is color7 without its first entry, 254,235,226, shifted up one index
                    ' behind 255,247,243 and 253,224,221.
                    color8(0) = "1,255,247,243"
                    color8(1) = "2,253,224,221"
                    color8(2) = "3,252,197,192"
                    color8(3) = "4,250,159,181"
                    color8(4) = "5,247,104,161"
                    color8(5) = "6,221,52,151"
                    color8(6) = "7,174,1,126"
                    color8(7) = "8,122,1,119"

                    color9(0) = "1,255,247,243"
                    color9(1) = "2,253,224,221"
                    color9(2) = "3,252,197,192"
                    color9(3) = "4,250,159,181"
                    color9(4) = "5,247,104,161"
                    color9(5) = "6,221,52,151"
                    color9(6) = "7,174,1,126"
                    color9(7) = "8,122,1,119"
                    color9(8) = "9,73,0,106"

                    groupBoxSetup(9)

                Case "Reds"
                    ' Reds follows the Blues construction at every count. color5 ends with
                    ' color3's 222,45,38 and then 165,15,21, and color8 is color7 shifted up one
                    ' index behind 255,245,240 and 254,224,210.
                    color3(0) = "1,254,224,210"
                    color3(1) = "2,252,146,114"
                    color3(2) = "3,222,45,38"

                    color4(0) = "1,254,229,217"
                    color4(1) = "2,252,174,145"
                    color4(2) = "3,251,106,74"
                    ' color4's darkest entry, 203,24,29, returns at color7(5), color8(6) and
                    ' color9(6). Those are the same positions 33,113,181 takes in Blues.
                    color4(3) = "4,203,24,29"

                    color5(0) = "1,254,229,217"
                    color5(1) = "2,252,174,145"
                    color5(2) = "3,251,106,74"
                    color5(3) = "4,222,45,38"
                    color5(4) = "5,165,15,21"

                    color6(0) = "1,254,229,217"
                    color6(1) = "2,252,187,161"
                    color6(2) = "3,252,146,114"
                    color6(3) = "4,251,106,74"
                    color6(4) = "5,222,45,38"
                    color6(5) = "6,165,15,21"

                    color7(0) = "1,254,229,217"
                    color7(1) = "2,252,187,161"
                    color7(2) = "3,252,146,114"
                    color7(3) = "4,251,106,74"
                    color7(4) = "5,239,59,44"
                    color7(5) = "6,203,24,29"
                    color7(6) = "7,153,0,13"

                    color8(0) = "1,255,245,240"
                    color8(1) = "2,254,224,210"
                    color8(2) = "3,252,187,161"
                    color8(3) = "4,252,146,114"
                    color8(4) = "5,251,106,74"
                    color8(5) = "6,239,59,44"
                    color8(6) = "7,203,24,29"
                    color8(7) = "8,153,0,13"

                    color9(0) = "1,255,245,240"
                    color9(1) = "2,254,224,210"
                    color9(2) = "3,252,187,161"
                    color9(3) = "4,252,146,114"
                    color9(4) = "5,251,106,74"
                    color9(5) = "6,239,59,44"
                    color9(6) = "7,203,24,29"
                    color9(7) = "8,165,15,21"
                    ' Class 9 is 103,0,13. The entry before it, 165,15,21, is color5's and
                    ' color6's darkest. color7's and color8's darkest, 153,0,13, does not appear
                    ' in color9.
                    color9(8) = "9,103,0,13"

                    groupBoxSetup(9)


                ' The odd-count middle entry here is 255,255,191, as it is in RdYlGn and Spectral.
                Case "RdYlBu"
                    color3(0) = "1,252,141,89"
                    color3(1) = "2,255,255,191"
                    color3(2) = "3,145,191,219"

                    ' color4's ends, 215,25,28 and 44,123,182, are used only by color4 and color5.
                    ' From color6 on, 215,48,39 is the first entry, and in color10 it is the
                    ' second.
                    color4(0) = "1,215,25,28"
                    color4(1) = "2,253,174,97"
                    color4(2) = "3,171,217,233"
                    color4(3) = "4,44,123,182"

                    color5(0) = "1,215,25,28"
                    color5(1) = "2,253,174,97"
                    color5(2) = "3,255,255,191"
                    color5(3) = "4,171,217,233"
                    color5(4) = "5,44,123,182"

                    ' color6 places color3's outer entries, 252,141,89 and 145,191,219, at indices
                    ' 1 and 4. The pair 254,224,144 and 224,243,248 sits closest to the centre.
                    color6(0) = "1,215,48,39"
                    color6(1) = "2,252,141,89"
                    color6(2) = "3,254,224,144"
                    color6(3) = "4,224,243,248"
                    color6(4) = "5,145,191,219"
                    color6(5) = "6,69,117,180"

                    color7(0) = "1,215,48,39"
                    color7(1) = "2,252,141,89"
                    color7(2) = "3,254,224,144"
                    color7(3) = "4,255,255,191"
                    color7(4) = "5,224,243,248"
                    color7(5) = "6,145,191,219"
                    color7(6) = "7,69,117,180"

                    color8(0) = "1,215,48,39"
                    color8(1) = "2,244,109,67"
                    color8(2) = "3,253,174,97"
                    color8(3) = "4,254,224,144"
                    color8(4) = "5,224,243,248"
                    color8(5) = "6,171,217,233"
                    color8(6) = "7,116,173,209"
                    color8(7) = "8,69,117,180"

                    color9(0) = "1,215,48,39"
                    color9(1) = "2,244,109,67"
                    color9(2) = "3,253,174,97"
                    color9(3) = "4,254,224,144"
                    color9(4) = "5,255,255,191"
                    color9(5) = "6,224,243,248"
                    color9(6) = "7,171,217,233"
                    color9(7) = "8,116,173,209"
                    color9(8) = "9,69,117,180"

                    ' 165,0,38 and 49,54,149 are new at ten classes. 165,0,38 also opens RdYlGn's
                    ' ten-class list.
                    color10(0) = "1,165,0,38"
                    color10(1) = "2,215,48,39"
                    color10(2) = "3,244,109,67"
                    color10(3) = "4,253,174,97"
                    color10(4) = "5,254,224,144"
                    color10(5) = "6,224,243,248"
                    color10(6) = "7,171,217,233"
                    color10(7) = "8,116,173,209"
                    color10(8) = "9,69,117,180"
                    color10(9) = "10,49,54,149"

                    groupBoxSetup(10)


                ' RdYlGn matches RdYlBu in every entry before the middle at three, four and five
                ' classes. From six classes on, only the entry just before the middle differs:
                ' 254,224,139 here against 254,224,144 in RdYlBu.
                Case "RdYlGn"
                    color3(0) = "1,252,141,89"
                    color3(1) = "2,255,255,191"
                    color3(2) = "3,145,207,96"

                    ' color4's last entry, 26,150,65, is used only by color4 and color5. color6 to
                    ' color9 end with 26,152,80, which differs in its last two components.
                    color4(0) = "1,215,25,28"
                    color4(1) = "2,253,174,97"
                    color4(2) = "3,166,217,106"
                    color4(3) = "4,26,150,65"

                    color5(0) = "1,215,25,28"
                    color5(1) = "2,253,174,97"
                    color5(2) = "3,255,255,191"
                    color5(3) = "4,166,217,106"
                    color5(4) = "5,26,150,65"

                    color6(0) = "1,215,48,39"
                    color6(1) = "2,252,141,89"
                    color6(2) = "3,254,224,139"
                    color6(3) = "4,217,239,139"
                    color6(4) = "5,145,207,96"
                    color6(5) = "6,26,152,80"

                    color7(0) = "1,215,48,39"
                    color7(1) = "2,252,141,89"
                    color7(2) = "3,254,224,139"
                    color7(3) = "4,255,255,191"
                    color7(4) = "5,217,239,139"
                    color7(5) = "6,145,207,96"
                    color7(6) = "7,26,152,80"

                    color8(0) = "1,215,48,39"
                    color8(1) = "2,244,109,67"
                    color8(2) = "3,253,174,97"
                    color8(3) = "4,254,224,139"
                    color8(4) = "5,217,239,139"
                    color8(5) = "6,166,217,106"
                    color8(6) = "7,102,189,99"
                    color8(7) = "8,26,152,80"

                    color9(0) = "1,215,48,39"
                    color9(1) = "2,244,109,67"
                    color9(2) = "3,253,174,97"
                    color9(3) = "4,254,224,139"
                    color9(4) = "5,255,255,191"
                    color9(5) = "6,217,239,139"
                    color9(6) = "7,166,217,106"
                    color9(7) = "8,102,189,99"
                    color9(8) = "9,26,152,80"

                    color10(0) = "1,165,0,38"
                    color10(1) = "2,215,48,39"
                    color10(2) = "3,244,109,67"
                    color10(3) = "4,253,174,97"
                    color10(4) = "5,254,224,139"
                    color10(5) = "6,217,239,139"
                    color10(6) = "7,166,217,106"
                    color10(7) = "8,102,189,99"
                    color10(8) = "9,26,152,80"
                    ' 0,104,55 closes the ten-class list. It is also the darkest entry of YlGn's
                    ' color5 and color6 and YlGn's color9(7).
                    color10(9) = "10,0,104,55"

                    groupBoxSetup(10)


                ' The lists are appended one entry at a time and stop at nine, so color10 keeps
                ' whatever an earlier scheme left in it.
                Case "Set1"
                    ' 228,26,28, 55,126,184 and 77,175,74 head all seven Set1 lists. A change to
                    ' any of the first three classes has to be made in seven places here.
                    color3(0) = "1,228,26,28"
                    color3(1) = "2,55,126,184"
                    color3(2) = "3,77,175,74"

                    color4(0) = "1,228,26,28"
                    color4(1) = "2,55,126,184"
                    color4(2) = "3,77,175,74"
                    color4(3) = "4,152,78,163"

                    color5(0) = "1,228,26,28"
                    color5(1) = "2,55,126,184"
                    color5(2) = "3,77,175,74"
                    color5(3) = "4,152,78,163"
                    color5(4) = "5,255,127,0"

                    color6(0) = "1,228,26,28"
                    color6(1) = "2,55,126,184"
                    color6(2) = "3,77,175,74"
                    color6(3) = "4,152,78,163"
                    color6(4) = "5,255,127,0"
                    color6(5) = "6,255,255,51"

                    color7(0) = "1,228,26,28"
                    color7(1) = "2,55,126,184"
                    color7(2) = "3,77,175,74"
                    color7(3) = "4,152,78,163"
                    color7(4) = "5,255,127,0"
                    color7(5) = "6,255,255,51"
                    color7(6) = "7,166,86,40"

                    color8(0) = "1,228,26,28"
                    color8(1) = "2,55,126,184"
                    color8(2) = "3,77,175,74"
                    color8(3) = "4,152,78,163"
                    color8(4) = "5,255,127,0"
                    color8(5) = "6,255,255,51"
                    color8(6) = "7,166,86,40"
                    color8(7) = "8,247,129,191"

                    color9(0) = "1,228,26,28"
                    color9(1) = "2,55,126,184"
                    color9(2) = "3,77,175,74"
                    color9(3) = "4,152,78,163"
                    color9(4) = "5,255,127,0"
                    color9(5) = "6,255,255,51"
                    color9(6) = "7,166,86,40"
                    color9(7) = "8,247,129,191"
                    ' The ninth entry, 153,153,153, is Set1's only entry with equal components,
                    ' and it is written only in color9.
                    color9(8) = "9,153,153,153"

                    groupBoxSetup(9)

                ' The lists are appended one entry at a time and stop at eight, so color9 and
                ' color10 keep whatever an earlier scheme left in them.
                Case "Set2"
                    ' Set2 writes 33 slots, color3 to color8. Its eighth entry, 179,179,179, is
                    ' its only grey and is written only in color8.
                    color3(0) = "1,102,194,165"
                    color3(1) = "2,252,141,98"
                    color3(2) = "3,141,160,203"

                    color4(0) = "1,102,194,165"
                    color4(1) = "2,252,141,98"
                    color4(2) = "3,141,160,203"
                    color4(3) = "4,231,138,195"

                    color5(0) = "1,102,194,165"
                    color5(1) = "2,252,141,98"
                    color5(2) = "3,141,160,203"
                    color5(3) = "4,231,138,195"
                    color5(4) = "5,166,216,84"

                    color6(0) = "1,102,194,165"
                    color6(1) = "2,252,141,98"
                    color6(2) = "3,141,160,203"
                    color6(3) = "4,231,138,195"
                    color6(4) = "5,166,216,84"
                    color6(5) = "6,255,217,47"

                    color7(0) = "1,102,194,165"
                    color7(1) = "2,252,141,98"
                    color7(2) = "3,141,160,203"
                    color7(3) = "4,231,138,195"
                    color7(4) = "5,166,216,84"
                    color7(5) = "6,255,217,47"
                    color7(6) = "7,229,196,148"

                    color8(0) = "1,102,194,165"
                    color8(1) = "2,252,141,98"
                    color8(2) = "3,141,160,203"
                    color8(3) = "4,231,138,195"
                    color8(4) = "5,166,216,84"
                    color8(5) = "6,255,217,47"
                    color8(6) = "7,229,196,148"
                    color8(7) = "8,179,179,179"

                    groupBoxSetup(8)

                ' The lists are appended one entry at a time and run to ten. color10 is color9
                ' plus 188,128,189.
                Case "Set3"
                    ' Set3 writes 52 slots. Of the schemes that grow by appending, only Set3 and
                    ' Paired reach ten classes, so after Set3 runs every array through color10
                    ' holds Set3's entries.
                    color3(0) = "1,141,211,199"
                    color3(1) = "2,255,255,179"
                    color3(2) = "3,190,186,218"

                    color4(0) = "1,141,211,199"
                    color4(1) = "2,255,255,179"
                    color4(2) = "3,190,186,218"
                    color4(3) = "4,251,128,114"

                    color5(0) = "1,141,211,199"
                    color5(1) = "2,255,255,179"
                    color5(2) = "3,190,186,218"
                    color5(3) = "4,251,128,114"
                    color5(4) = "5,128,177,211"

                    color6(0) = "1,141,211,199"
                    color6(1) = "2,255,255,179"
                    color6(2) = "3,190,186,218"
                    color6(3) = "4,251,128,114"
                    color6(4) = "5,128,177,211"
                    color6(5) = "6,253,180,98"

                    color7(0) = "1,141,211,199"
                    color7(1) = "2,255,255,179"
                    color7(2) = "3,190,186,218"
                    color7(3) = "4,251,128,114"
                    color7(4) = "5,128,177,211"
                    color7(5) = "6,253,180,98"
                    color7(6) = "7,179,222,105"

                    color8(0) = "1,141,211,199"
                    color8(1) = "2,255,255,179"
                    color8(2) = "3,190,186,218"
                    color8(3) = "4,251,128,114"
                    color8(4) = "5,128,177,211"
                    color8(5) = "6,253,180,98"
                    color8(6) = "7,179,222,105"
                    color8(7) = "8,252,205,229"

                    color9(0) = "1,141,211,199"
                    color9(1) = "2,255,255,179"
                    color9(2) = "3,190,186,218"
                    color9(3) = "4,251,128,114"
                    color9(4) = "5,128,177,211"
                    color9(5) = "6,253,180,98"
                    color9(6) = "7,179,222,105"
                    color9(7) = "8,252,205,229"
                    ' 217,217,217 is the ninth entry. In color10 a class 10 entry with unequal
                    ' components follows it, so here the grey entry is not the last one, as it is
                    ' in Set1's color9.
                    color9(8) = "9,217,217,217"

                    color10(0) = "1,141,211,199"
                    color10(1) = "2,255,255,179"
                    color10(2) = "3,190,186,218"
                    color10(3) = "4,251,128,114"
                    color10(4) = "5,128,177,211"
                    color10(5) = "6,253,180,98"
                    color10(6) = "7,179,222,105"
                    color10(7) = "8,252,205,229"
                    color10(8) = "9,217,217,217"
                    color10(9) = "10,188,128,189"

                    groupBoxSetup(10)


                Case "Spectral"
                    ' Spectral shares RdYlBu's and RdYlGn's entries before the middle at three,
                    ' four and five classes. These are 252,141,89 for three, and 215,25,28 and
                    ' 253,174,97 for four and five. It also uses the same 255,255,191 middle.
                    color3(0) = "1,252,141,89"
                    color3(1) = "2,255,255,191"
                    color3(2) = "3,153,213,148"

                    color4(0) = "1,215,25,28"
                    color4(1) = "2,253,174,97"
                    color4(2) = "3,171,221,164"
                    color4(3) = "4,43,131,186"

                    color5(0) = "1,215,25,28"
                    color5(1) = "2,253,174,97"
                    color5(2) = "3,255,255,191"
                    color5(3) = "4,171,221,164"
                    color5(4) = "5,43,131,186"

                    ' From six classes on, the first entry is 213,62,79 rather than RdYlBu's
                    ' 215,48,39. Next to the centre, color6 has 254,224,139, the same as RdYlGn.
                    color6(0) = "1,213,62,79"
                    color6(1) = "2,252,141,89"
                    color6(2) = "3,254,224,139"
                    color6(3) = "4,230,245,152"
                    color6(4) = "5,153,213,148"
                    color6(5) = "6,50,136,189"

                    color7(0) = "1,213,62,79"
                    color7(1) = "2,252,141,89"
                    color7(2) = "3,254,224,139"
                    color7(3) = "4,255,255,191"
                    color7(4) = "5,230,245,152"
                    color7(5) = "6,153,213,148"
                    color7(6) = "7,50,136,189"

                    color8(0) = "1,213,62,79"
                    color8(1) = "2,244,109,67"
                    color8(2) = "3,253,174,97"
                    color8(3) = "4,254,224,139"
                    color8(4) = "5,230,245,152"
                    color8(5) = "6,171,221,164"
                    color8(6) = "7,102,194,165"
                    color8(7) = "8,50,136,189"

                    color9(0) = "1,213,62,79"
                    color9(1) = "2,244,109,67"
                    color9(2) = "3,253,174,97"
                    color9(3) = "4,254,224,139"
                    color9(4) = "5,255,255,191"
                    color9(5) = "6,230,245,152"
                    color9(6) = "7,171,221,164"
                    color9(7) = "8,102,194,165"
                    color9(8) = "9,50,136,189"

                    ' 158,1,66 and 94,79,162 are the new ten-class ends. Every entry between them
                    ' carries a class number one higher than in color8.
                    color10(0) = "1,158,1,66"
                    color10(1) = "2,213,62,79"
                    color10(2) = "3,244,109,67"
                    color10(3) = "4,253,174,97"
                    color10(4) = "5,254,224,139"
                    color10(5) = "6,230,245,152"
                    color10(6) = "7,171,221,164"
                    color10(7) = "8,102,194,165"
                    color10(8) = "9,50,136,189"
                    color10(9) = "10,94,79,162"

                    groupBoxSetup(10)


                Case "YlGn"
                    ' YlGn's light end is 247,252,185 for three classes, 255,255,204 for four to
                    ' seven, and 255,255,229 for eight and nine. 247,252,185 returns as color8(1).
                    color3(0) = "1,247,252,185"
                    color3(1) = "2,173,221,142"
                    color3(2) = "3,49,163,84"

                    color4(0) = "1,255,255,204"
                    color4(1) = "2,194,230,153"
                    color4(2) = "3,120,198,121"
                    color4(3) = "4,35,132,67"

                    color5(0) = "1,255,255,204"
                    color5(1) = "2,194,230,153"
                    color5(2) = "3,120,198,121"
                    color5(3) = "4,49,163,84"
                    color5(4) = "5,0,104,55"

                    color6(0) = "1,255,255,204"
                    color6(1) = "2,217,240,163"
                    color6(2) = "3,173,221,142"
                    color6(3) = "4,120,198,121"
                    color6(4) = "5,49,163,84"
                    color6(5) = "6,0,104,55"

                    color7(0) = "1,255,255,204"
                    color7(1) = "2,217,240,163"
                    color7(2) = "3,173,221,142"
                    color7(3) = "4,120,198,121"
                    ' color7's last three entries, 65,171,93, 35,132,67 and 0,90,50, differ from
                    ' Greens' 65,171,93, 35,139,69 and 0,90,50 only in the middle one.
                    color7(4) = "5,65,171,93"
                    color7(5) = "6,35,132,67"
                    color7(6) = "7,0,90,50"

                    color8(0) = "1,255,255,229"
                    color8(1) = "2,247,252,185"
                    color8(2) = "3,217,240,163"
                    color8(3) = "4,173,221,142"
                    color8(4) = "5,120,198,121"
                    color8(5) = "6,65,171,93"
                    color8(6) = "7,35,132,67"
                    color8(7) = "8,0,90,50"

                    color9(0) = "1,255,255,229"
                    color9(1) = "2,247,252,185"
                    color9(2) = "3,217,240,163"
                    color9(3) = "4,173,221,142"
                    color9(4) = "5,120,198,121"
                    color9(5) = "6,65,171,93"
                    color9(6) = "7,35,132,67"
                    color9(7) = "8,0,104,55"
                    color9(8) = "9,0,69,41"

                    groupBoxSetup(9)


                Case "YlGnBu"
                    ' The three-class entries carry forward. 237,248,177 is color8(1). 127,205,187
                    ' is at index 2 of color6 and color7 and index 3 of color8 and color9.
                    ' 44,127,184 is color5(3) and color6(4).
                    color3(0) = "1,237,248,177"
                    color3(1) = "2,127,205,187"
                    color3(2) = "3,44,127,184"

                    color4(0) = "1,255,255,204"
                    color4(1) = "2,161,218,180"
                    color4(2) = "3,65,182,196"
                    ' color4's darkest entry, 34,94,168, returns as color7(5), color8(6) and
                    ' color9(6). 37,52,148 ends color5 and color6 and is color9(7).
                    color4(3) = "4,34,94,168"

                    color5(0) = "1,255,255,204"
                    color5(1) = "2,161,218,180"
                    color5(2) = "3,65,182,196"
                    color5(3) = "4,44,127,184"
                    color5(4) = "5,37,52,148"

                    color6(0) = "1,255,255,204"
                    color6(1) = "2,199,233,180"
                    color6(2) = "3,127,205,187"
                    color6(3) = "4,65,182,196"
                    color6(4) = "5,44,127,184"
                    color6(5) = "6,37,52,148"

                    color7(0) = "1,255,255,204"
                    color7(1) = "2,199,233,180"
                    color7(2) = "3,127,205,187"
                    color7(3) = "4,65,182,196"
                    color7(4) = "5,29,145,192"
                    color7(5) = "6,34,94,168"
                    color7(6) = "7,12,44,132"

                    color8(0) = "1,255,255,217"
                    color8(1) = "2,237,248,177"
                    color8(2) = "3,199,233,180"
                    color8(3) = "4,127,205,187"
                    color8(4) = "5,65,182,196"
                    color8(5) = "6,29,145,192"
                    color8(6) = "7,34,94,168"
                    color8(7) = "8,12,44,132"

                    color9(0) = "1,255,255,217"
                    color9(1) = "2,237,248,177"
                    color9(2) = "3,199,233,180"
                    color9(3) = "4,127,205,187"
                    color9(4) = "5,65,182,196"
                    color9(5) = "6,29,145,192"
                    color9(6) = "7,34,94,168"
                    color9(7) = "8,37,52,148"
                    ' Class 9 is 8,29,88. The darkest entry of color7 and color8, 12,44,132, is
                    ' not used in color9.
                    color9(8) = "9,8,29,88"

                    groupBoxSetup(9)


                Case "YlOrBr"
                    ' YlOrBr starts at 255,255,212 for four to seven classes and 255,255,229 for
                    ' eight and nine. 255,255,229 is also YlGn's first entry at eight and nine
                    ' classes.
                    color3(0) = "1,255,247,188"
                    color3(1) = "2,254,196,79"
                    color3(2) = "3,217,95,14"

                    color4(0) = "1,255,255,212"
                    color4(1) = "2,254,217,142"
                    color4(2) = "3,254,153,41"
                    color4(3) = "4,204,76,2"

                    color5(0) = "1,255,255,212"
                    color5(1) = "2,254,217,142"
                    color5(2) = "3,254,153,41"
                    color5(3) = "4,217,95,14"
                    color5(4) = "5,153,52,4"

                    color6(0) = "1,255,255,212"
                    color6(1) = "2,254,227,145"
                    color6(2) = "3,254,196,79"
                    color6(3) = "4,254,153,41"
                    color6(4) = "5,217,95,14"
                    color6(5) = "6,153,52,4"

                    color7(0) = "1,255,255,212"
                    color7(1) = "2,254,227,145"
                    color7(2) = "3,254,196,79"
                    color7(3) = "4,254,153,41"
                    color7(4) = "5,236,112,20"
                    color7(5) = "6,204,76,2"
                    ' 140,45,4 ends color7 and color8 here. It is the same triple that ends
                    ' Oranges' color7 and color8.
                    color7(6) = "7,140,45,4"

                    color8(0) = "1,255,255,229"
                    color8(1) = "2,255,247,188"
                    color8(2) = "3,254,227,145"
                    color8(3) = "4,254,196,79"
                    color8(4) = "5,254,153,41"
                    color8(5) = "6,236,112,20"
                    color8(6) = "7,204,76,2"
                    color8(7) = "8,140,45,4"

                    color9(0) = "1,255,255,229"
                    color9(1) = "2,255,247,188"
                    color9(2) = "3,254,227,145"
                    color9(3) = "4,254,196,79"
                    color9(4) = "5,254,153,41"
                    color9(5) = "6,236,112,20"
                    color9(6) = "7,204,76,2"
                    color9(7) = "8,153,52,4"
                    color9(8) = "9,102,37,6"

                    groupBoxSetup(9)


                Case "YlOrRd"
                    ' The three-class first entry, 255,237,160, returns as color8(1) and
                    ' color9(1). The light end is 255,255,178 for four to seven classes and
                    ' 255,255,204 for eight and nine.
                    color3(0) = "1,255,237,160"
                    color3(1) = "2,254,178,76"
                    color3(2) = "3,240,59,32"

                    color4(0) = "1,255,255,178"
                    color4(1) = "2,254,204,92"
                    color4(2) = "3,253,141,60"
                    ' color4's darkest entry, 227,26,28, returns as color7(5), color8(6) and
                    ' color9(6).
                    color4(3) = "4,227,26,28"

                    color5(0) = "1,255,255,178"
                    color5(1) = "2,254,204,92"
                    color5(2) = "3,253,141,60"
                    color5(3) = "4,240,59,32"
                    color5(4) = "5,189,0,38"

                    color6(0) = "1,255,255,178"
                    color6(1) = "2,254,217,118"
                    color6(2) = "3,254,178,76"
                    color6(3) = "4,253,141,60"
                    color6(4) = "5,240,59,32"
                    color6(5) = "6,189,0,38"

                    color7(0) = "1,255,255,178"
                    color7(1) = "2,254,217,118"
                    color7(2) = "3,254,178,76"
                    color7(3) = "4,253,141,60"
                    color7(4) = "5,252,78,42"
                    color7(5) = "6,227,26,28"
                    color7(6) = "7,177,0,38"

                    color8(0) = "1,255,255,204"
                    color8(1) = "2,255,237,160"
                    color8(2) = "3,254,217,118"
                    color8(3) = "4,254,178,76"
                    color8(4) = "5,253,141,60"
                    color8(5) = "6,252,78,42"
                    color8(6) = "7,227,26,28"
                    color8(7) = "8,177,0,38"

                    color9(0) = "1,255,255,204"
                    color9(1) = "2,255,237,160"
                    color9(2) = "3,254,217,118"
                    color9(3) = "4,254,178,76"
                    color9(4) = "5,253,141,60"
                    color9(5) = "6,252,78,42"
                    color9(6) = "7,227,26,28"
                    color9(7) = "8,189,0,38"
                    ' Class 9 here is 128,0,38, and color9(7) is color5's darkest entry, 189,0,38.
                    ' The two differ only in their first component.
                    color9(8) = "9,128,0,38"

                    groupBoxSetup(9)

            End Select
        Catch ex As Exception

        End Try

    End Sub


#End Region


End Class
