Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "[FUNCTION-SUBROUTINES]-------------------------------------------------------------------------------------------"

#Region "[FUNCTION-SUBROUTINES]|[GENERIC]"
    Private Sub SetPNIOaddyOffset(ByVal iNum As UShort, ByVal iBank As Short)

        ' If an exception is thrown partway, the tooltips already set stay in place and the rest
        ' keep their previous text.
        Try

            ' The layout is chosen only by whether lblO12 is enabled, not by iBank, so a call for
            ' either bank follows the same choice. Each Reg control and its label must get
            ' identical text, so change both lines of a pair together.
            If lblO12.Enabled Then 'use standard for adding in offset
                ' Only an exact 0 selects the output set. Any other value of the Short, such as 1,
                ' 2 or -1, falls through to the input set. There is no third bank and no range
                ' check, so the caller must pass 0 for outputs.
                If iBank = 0 Then

                    ' iNum is UShort and the literals are Integer, so each sum is an Integer and
                    ' cannot overflow. With iNum = 65535 the last output entry reads 65644. With
                    ' iNum = 256 this line gives "QD256", Reg14 gets "QW308" and Reg38 gets
                    ' "...starting @address 365".
                    ToolTip1.SetToolTip(Reg1, "QD" & (iNum + 0).ToString)
                    ' Reg and lblO numbers match one for one in the output set, so Reg5 pairs with
                    ' lblO5. Each tooltip is the prefix joined to the sum written in plain decimal
                    ' digits, with no padding or separators. With iNum = 7 this pair reads "QD7".
                    ToolTip1.SetToolTip(lblO1, "QD" & (iNum + 0).ToString)
                    ToolTip1.SetToolTip(Reg2, "QD" & (iNum + 4).ToString)
                    ToolTip1.SetToolTip(lblO2, "QD" & (iNum + 4).ToString)
                    ToolTip1.SetToolTip(Reg3, "QD" & (iNum + 8).ToString)
                    ToolTip1.SetToolTip(lblO3, "QD" & (iNum + 8).ToString)
                    ' Double word entry n, from 1 to 13, sits at offset 4 × (n − 1). Reg4
                    ' therefore gets offset 12, and with iNum = 100 its tooltip is "QD112".
                    ToolTip1.SetToolTip(Reg4, "QD" & (iNum + 12).ToString)
                    ToolTip1.SetToolTip(lblO4, "QD" & (iNum + 12).ToString)
                    ToolTip1.SetToolTip(Reg5, "QD" & (iNum + 16).ToString)
                    ToolTip1.SetToolTip(lblO5, "QD" & (iNum + 16).ToString)
                    ToolTip1.SetToolTip(Reg6, "QD" & (iNum + 20).ToString)
                    ToolTip1.SetToolTip(lblO6, "QD" & (iNum + 20).ToString)
                    ToolTip1.SetToolTip(Reg7, "QD" & (iNum + 24).ToString)
                    ToolTip1.SetToolTip(lblO7, "QD" & (iNum + 24).ToString)
                    ' Reg8 is the first output entry whose offset depends on the layout. It is 28
                    ' here and 26 when lblO12 is disabled.
                    ToolTip1.SetToolTip(Reg8, "QD" & (iNum + 28).ToString)
                    ToolTip1.SetToolTip(lblO8, "QD" & (iNum + 28).ToString)
                    ToolTip1.SetToolTip(Reg9, "QD" & (iNum + 32).ToString)
                    ToolTip1.SetToolTip(lblO9, "QD" & (iNum + 32).ToString)
                    ToolTip1.SetToolTip(Reg10, "QD" & (iNum + 36).ToString)
                    ToolTip1.SetToolTip(lblO10, "QD" & (iNum + 36).ToString)
                    ToolTip1.SetToolTip(Reg11, "QD" & (iNum + 40).ToString)
                    ToolTip1.SetToolTip(lblO11, "QD" & (iNum + 40).ToString)
                    ToolTip1.SetToolTip(Reg12, "QD" & (iNum + 44).ToString)
                    ' lblO12 gets a tooltip here and also decides which layout runs. Setting a
                    ' tooltip does not touch its Enabled value, so writing this label cannot flip
                    ' the branch chosen for this call or for later calls.
                    ToolTip1.SetToolTip(lblO12, "QD" & (iNum + 44).ToString)
                    ToolTip1.SetToolTip(Reg13, "QD" & (iNum + 48).ToString)
                    ToolTip1.SetToolTip(lblO13, "QD" & (iNum + 48).ToString)
                    ' Thirteen double words at a stride of 4 fill offsets 0 to 51. So the word
                    ' entries start at 52 and step by 2, ending at 57.
                    ToolTip1.SetToolTip(Reg14, "QW" & (iNum + 52).ToString)
                    ToolTip1.SetToolTip(lblO14, "QW" & (iNum + 52).ToString)
                    ' Words are two bytes wide, so Reg15 sits at 54 and Reg16 at 56. With iNum =
                    ' 200 the three word tooltips read QW252, QW254 and QW256.
                    ToolTip1.SetToolTip(Reg15, "QW" & (iNum + 54).ToString)
                    ToolTip1.SetToolTip(lblO15, "QW" & (iNum + 54).ToString)
                    ToolTip1.SetToolTip(Reg16, "QW" & (iNum + 56).ToString)
                    ToolTip1.SetToolTip(lblO16, "QW" & (iNum + 56).ToString)
                    ' Byte entries take offsets 58 to 64, one offset per register.
                    ToolTip1.SetToolTip(Reg17, "QB" & (iNum + 58).ToString)
                    ToolTip1.SetToolTip(lblO17, "QB" & (iNum + 58).ToString)
                    ' With iNum = 300 the seven byte tooltips, Reg17 to Reg23, run from QB358 to
                    ' QB364 with no gaps.
                    ToolTip1.SetToolTip(Reg18, "QB" & (iNum + 59).ToString)
                    ToolTip1.SetToolTip(lblO18, "QB" & (iNum + 59).ToString)
                    ToolTip1.SetToolTip(Reg19, "QB" & (iNum + 60).ToString)
                    ToolTip1.SetToolTip(lblO19, "QB" & (iNum + 60).ToString)
                    ToolTip1.SetToolTip(Reg20, "QB" & (iNum + 61).ToString)
                    ToolTip1.SetToolTip(lblO20, "QB" & (iNum + 61).ToString)
                    ToolTip1.SetToolTip(Reg21, "QB" & (iNum + 62).ToString)
                    ToolTip1.SetToolTip(lblO21, "QB" & (iNum + 62).ToString)
                    ToolTip1.SetToolTip(Reg22, "QB" & (iNum + 63).ToString)
                    ToolTip1.SetToolTip(lblO22, "QB" & (iNum + 63).ToString)
                    ToolTip1.SetToolTip(Reg23, "QB" & (iNum + 64).ToString)
                    ToolTip1.SetToolTip(lblO23, "QB" & (iNum + 64).ToString)
                    ' Entries 24 to 31 use a bare Q prefix, one offset each from 65 to 72.
                    ToolTip1.SetToolTip(Reg24, "Q" & (iNum + 65).ToString)
                    ToolTip1.SetToolTip(lblO24, "Q" & (iNum + 65).ToString)
                    ' With iNum = 10, Reg24 to Reg31 read Q75 through Q82, one address apiece.
                    ToolTip1.SetToolTip(Reg25, "Q" & (iNum + 66).ToString)
                    ToolTip1.SetToolTip(lblO25, "Q" & (iNum + 66).ToString)
                    ToolTip1.SetToolTip(Reg26, "Q" & (iNum + 67).ToString)
                    ToolTip1.SetToolTip(lblO26, "Q" & (iNum + 67).ToString)
                    ToolTip1.SetToolTip(Reg27, "Q" & (iNum + 68).ToString)
                    ToolTip1.SetToolTip(lblO27, "Q" & (iNum + 68).ToString)
                    ToolTip1.SetToolTip(Reg28, "Q" & (iNum + 69).ToString)
                    ToolTip1.SetToolTip(lblO28, "Q" & (iNum + 69).ToString)
                    ToolTip1.SetToolTip(Reg29, "Q" & (iNum + 70).ToString)
                    ToolTip1.SetToolTip(lblO29, "Q" & (iNum + 70).ToString)
                    ToolTip1.SetToolTip(Reg30, "Q" & (iNum + 71).ToString)
                    ToolTip1.SetToolTip(lblO30, "Q" & (iNum + 71).ToString)
                    ToolTip1.SetToolTip(Reg31, "Q" & (iNum + 72).ToString)
                    ToolTip1.SetToolTip(lblO31, "Q" & (iNum + 72).ToString)
                    ' The two 16 byte strings cover offsets 73 to 88 and 89 to 104, so the entry
                    ' after them must start at 105.
                    ToolTip1.SetToolTip(Reg32, "String - 16 byte, starting @address " & (iNum + 73).ToString)
                    ToolTip1.SetToolTip(lblO32, "String - 16 byte, starting @address " & (iNum + 73).ToString)
                    ToolTip1.SetToolTip(Reg33, "String - 16 byte, starting @address " & (iNum + 89).ToString)
                    ToolTip1.SetToolTip(lblO33, "String - 16 byte, starting @address " & (iNum + 89).ToString)
                    ' After the two strings, four single bytes at offsets 105 to 108 go back to
                    ' the QB prefix. They lead into the 19 byte string that closes the output set.
                    ToolTip1.SetToolTip(Reg34, "QB" & (iNum + 105).ToString)
                    ToolTip1.SetToolTip(lblO34, "QB" & (iNum + 105).ToString)
                    ToolTip1.SetToolTip(Reg35, "QB" & (iNum + 106).ToString)
                    ToolTip1.SetToolTip(lblO35, "QB" & (iNum + 106).ToString)
                    ToolTip1.SetToolTip(Reg36, "QB" & (iNum + 107).ToString)
                    ToolTip1.SetToolTip(lblO36, "QB" & (iNum + 107).ToString)
                    ToolTip1.SetToolTip(Reg37, "QB" & (iNum + 108).ToString)
                    ToolTip1.SetToolTip(lblO37, "QB" & (iNum + 108).ToString)
                    ' 109 plus 19 bytes ends at offset 127, so the output bank spans 128 bytes
                    ' from iNum.
                    ToolTip1.SetToolTip(Reg38, "String - 19 byte, starting @address " & (iNum + 109).ToString)
                    ToolTip1.SetToolTip(lblO38, "String - 19 byte, starting @address " & (iNum + 109).ToString)

                Else
                    ToolTip1.SetToolTip(Reg39, "ID" & (iNum + 0).ToString)
                    ToolTip1.SetToolTip(lblI1, "ID" & (iNum + 0).ToString)
                    ToolTip1.SetToolTip(Reg40, "ID" & (iNum + 4).ToString)
                    ToolTip1.SetToolTip(lblI2, "ID" & (iNum + 4).ToString)
                    ToolTip1.SetToolTip(Reg41, "ID" & (iNum + 8).ToString)
                    ToolTip1.SetToolTip(lblI3, "ID" & (iNum + 8).ToString)
                    ToolTip1.SetToolTip(Reg42, "ID" & (iNum + 12).ToString)
                    ToolTip1.SetToolTip(lblI4, "ID" & (iNum + 12).ToString)
                    ToolTip1.SetToolTip(Reg43, "ID" & (iNum + 16).ToString)
                    ToolTip1.SetToolTip(lblI5, "ID" & (iNum + 16).ToString)
                    ToolTip1.SetToolTip(Reg44, "ID" & (iNum + 20).ToString)
                    ToolTip1.SetToolTip(lblI6, "ID" & (iNum + 20).ToString)
                    ToolTip1.SetToolTip(Reg45, "ID" & (iNum + 24).ToString)
                    ToolTip1.SetToolTip(lblI7, "ID" & (iNum + 24).ToString)
                    ' Reg46 at offset 28 is where the input set starts to depend on the layout,
                    ' just as Reg8 does in the output set.
                    ToolTip1.SetToolTip(Reg46, "ID" & (iNum + 28).ToString)
                    ToolTip1.SetToolTip(lblI8, "ID" & (iNum + 28).ToString)
                    ToolTip1.SetToolTip(Reg47, "ID" & (iNum + 32).ToString)
                    ToolTip1.SetToolTip(lblI9, "ID" & (iNum + 32).ToString)
                    ToolTip1.SetToolTip(Reg48, "ID" & (iNum + 36).ToString)
                    ToolTip1.SetToolTip(lblI10, "ID" & (iNum + 36).ToString)
                    ToolTip1.SetToolTip(Reg49, "ID" & (iNum + 40).ToString)
                    ToolTip1.SetToolTip(lblI11, "ID" & (iNum + 40).ToString)
                    ToolTip1.SetToolTip(Reg50, "ID" & (iNum + 44).ToString)
                    ToolTip1.SetToolTip(lblI12, "ID" & (iNum + 44).ToString)
                    ToolTip1.SetToolTip(Reg51, "ID" & (iNum + 48).ToString)
                    ToolTip1.SetToolTip(lblI13, "ID" & (iNum + 48).ToString)
                    ' The word entries Reg52 to Reg54 follow the last double word, which starts at
                    ' 48 and ends at 51. With iNum = 0 they read IW52, IW54 and IW56.
                    ToolTip1.SetToolTip(Reg52, "IW" & (iNum + 52).ToString)
                    ToolTip1.SetToolTip(lblI14, "IW" & (iNum + 52).ToString)
                    ToolTip1.SetToolTip(Reg53, "IW" & (iNum + 54).ToString)
                    ToolTip1.SetToolTip(lblI15, "IW" & (iNum + 54).ToString)
                    ToolTip1.SetToolTip(Reg54, "IW" & (iNum + 56).ToString)
                    ToolTip1.SetToolTip(lblI16, "IW" & (iNum + 56).ToString)
                    ' The byte entries Reg55 to Reg61 take one offset each from 58 to 64, right
                    ' after the last word, which ends at 57.
                    ToolTip1.SetToolTip(Reg55, "IB" & (iNum + 58).ToString)
                    ToolTip1.SetToolTip(lblI17, "IB" & (iNum + 58).ToString)
                    ToolTip1.SetToolTip(Reg56, "IB" & (iNum + 59).ToString)
                    ToolTip1.SetToolTip(lblI18, "IB" & (iNum + 59).ToString)
                    ToolTip1.SetToolTip(Reg57, "IB" & (iNum + 60).ToString)
                    ToolTip1.SetToolTip(lblI19, "IB" & (iNum + 60).ToString)
                    ToolTip1.SetToolTip(Reg58, "IB" & (iNum + 61).ToString)
                    ToolTip1.SetToolTip(lblI20, "IB" & (iNum + 61).ToString)
                    ToolTip1.SetToolTip(Reg59, "IB" & (iNum + 62).ToString)
                    ToolTip1.SetToolTip(lblI21, "IB" & (iNum + 62).ToString)
                    ToolTip1.SetToolTip(Reg60, "IB" & (iNum + 63).ToString)
                    ToolTip1.SetToolTip(lblI22, "IB" & (iNum + 63).ToString)
                    ToolTip1.SetToolTip(Reg61, "IB" & (iNum + 64).ToString)
                    ToolTip1.SetToolTip(lblI23, "IB" & (iNum + 64).ToString)
                    ToolTip1.SetToolTip(Reg62, "I" & (iNum + 65).ToString)
                    ToolTip1.SetToolTip(lblI24, "I" & (iNum + 65).ToString)
                    ToolTip1.SetToolTip(Reg63, "I" & (iNum + 66).ToString)
                    ToolTip1.SetToolTip(lblI25, "I" & (iNum + 66).ToString)
                    ToolTip1.SetToolTip(Reg64, "I" & (iNum + 67).ToString)
                    ToolTip1.SetToolTip(lblI26, "I" & (iNum + 67).ToString)
                    ToolTip1.SetToolTip(Reg65, "I" & (iNum + 68).ToString)
                    ToolTip1.SetToolTip(lblI27, "I" & (iNum + 68).ToString)
                    ToolTip1.SetToolTip(Reg66, "I" & (iNum + 69).ToString)
                    ToolTip1.SetToolTip(lblI28, "I" & (iNum + 69).ToString)
                    ToolTip1.SetToolTip(Reg67, "I" & (iNum + 70).ToString)
                    ToolTip1.SetToolTip(lblI29, "I" & (iNum + 70).ToString)
                    ToolTip1.SetToolTip(Reg68, "I" & (iNum + 71).ToString)
                    ToolTip1.SetToolTip(lblI30, "I" & (iNum + 71).ToString)
                    ' Reg69 at offset 72 is the last single address entry before the two wider
                    ' entries that start at 73 and 89.
                    ToolTip1.SetToolTip(Reg69, "I" & (iNum + 72).ToString)
                    ToolTip1.SetToolTip(lblI31, "I" & (iNum + 72).ToString)
                    ' The flag changes only the type text of Reg70 and Reg71; their start
                    ' addresses stay at 73 and 89 either way.
                    If Not blnIsBlockENETfirm Then
                        ToolTip1.SetToolTip(Reg70, "String - 16 byte, starting @address " & (iNum + 73).ToString)
                        ToolTip1.SetToolTip(lblI32, "String - 16 byte, starting @address " & (iNum + 73).ToString)
                        ToolTip1.SetToolTip(Reg71, "String - 16 byte, starting @address " & (iNum + 89).ToString)
                        ToolTip1.SetToolTip(lblI33, "String - 16 byte, starting @address " & (iNum + 89).ToString)
                    Else
                        ' With iNum = 100 this gives "Long - 4 byte, starting @address 173", and
                        ' Reg71 below reads 189.
                        ToolTip1.SetToolTip(Reg70, "Long - 4 byte, starting @address " & (iNum + 73).ToString)
                        ToolTip1.SetToolTip(lblI32, "Long - 4 byte, starting @address " & (iNum + 73).ToString)
                        ToolTip1.SetToolTip(Reg71, "Long - 4 byte, starting @address " & (iNum + 89).ToString)
                        ToolTip1.SetToolTip(lblI33, "Long - 4 byte, starting @address " & (iNum + 89).ToString)
                    End If
                    ' 105 plus 23 bytes also ends at offset 127, so the input bank spans the same
                    ' 128 bytes as the output bank. Inputs have no byte entries at 105 to 108;
                    ' this string starts there instead.
                    ToolTip1.SetToolTip(Reg72, "String - 23 byte, starting @address " & (iNum + 105).ToString)
                    ToolTip1.SetToolTip(lblI34, "String - 23 byte, starting @address " & (iNum + 105).ToString)

                End If

            Else 'use alternate for adding in offset
                ' Taken whenever lblO12 is disabled.
                If iBank = 0 Then

                    ' Registers 1 to 7 carry the same offsets, 0 to 24, in both layouts. Their
                    ' tooltips come out identical whatever state lblO12 is in.
                    ToolTip1.SetToolTip(Reg1, "QD" & (iNum + 0).ToString)
                    ToolTip1.SetToolTip(lblO1, "QD" & (iNum + 0).ToString)
                    ToolTip1.SetToolTip(Reg2, "QD" & (iNum + 4).ToString)
                    ToolTip1.SetToolTip(lblO2, "QD" & (iNum + 4).ToString)
                    ToolTip1.SetToolTip(Reg3, "QD" & (iNum + 8).ToString)
                    ToolTip1.SetToolTip(lblO3, "QD" & (iNum + 8).ToString)
                    ToolTip1.SetToolTip(Reg4, "QD" & (iNum + 12).ToString)
                    ToolTip1.SetToolTip(lblO4, "QD" & (iNum + 12).ToString)
                    ToolTip1.SetToolTip(Reg5, "QD" & (iNum + 16).ToString)
                    ToolTip1.SetToolTip(lblO5, "QD" & (iNum + 16).ToString)
                    ToolTip1.SetToolTip(Reg6, "QD" & (iNum + 20).ToString)
                    ToolTip1.SetToolTip(lblO6, "QD" & (iNum + 20).ToString)
                    ToolTip1.SetToolTip(Reg7, "QD" & (iNum + 24).ToString)
                    ToolTip1.SetToolTip(lblO7, "QD" & (iNum + 24).ToString)
                    ' In the alternate layout only registers 8 to 11 differ, at offsets 26, 28, 29
                    ' and 30 instead of 28, 32, 36 and 40. Every other offset matches the standard
                    ' branch, so keep the two branches in step when changing any other entry.
                    ToolTip1.SetToolTip(Reg8, "QD" & (iNum + 26).ToString)
                    ToolTip1.SetToolTip(lblO8, "QD" & (iNum + 26).ToString)
                    ' With iNum = 1000, alternate registers 8 to 11 read QD1026, QD1028, QD1029
                    ' and QD1030. The standard layout gives QD1028, QD1032, QD1036 and QD1040 for
                    ' the same registers.
                    ToolTip1.SetToolTip(Reg9, "QD" & (iNum + 28).ToString)
                    ToolTip1.SetToolTip(lblO9, "QD" & (iNum + 28).ToString)
                    ToolTip1.SetToolTip(Reg10, "QD" & (iNum + 29).ToString)
                    ToolTip1.SetToolTip(lblO10, "QD" & (iNum + 29).ToString)
                    ToolTip1.SetToolTip(Reg11, "QD" & (iNum + 30).ToString)
                    ToolTip1.SetToolTip(lblO11, "QD" & (iNum + 30).ToString)
                    ' From register 12 on, the offsets are the same as in the standard layout
                    ' again.
                    ToolTip1.SetToolTip(Reg12, "QD" & (iNum + 44).ToString)
                    ' lblO12 is written in this branch too, though this branch runs only while
                    ' that label is disabled. Its text is the same offset 44 used in the standard
                    ' layout.
                    ToolTip1.SetToolTip(lblO12, "QD" & (iNum + 44).ToString)
                    ToolTip1.SetToolTip(Reg13, "QD" & (iNum + 48).ToString)
                    ToolTip1.SetToolTip(lblO13, "QD" & (iNum + 48).ToString)
                    ' The word, byte, bare Q and string entries from here to the end of the output
                    ' set repeat the standard offsets 52 to 109 exactly.
                    ToolTip1.SetToolTip(Reg14, "QW" & (iNum + 52).ToString)
                    ToolTip1.SetToolTip(lblO14, "QW" & (iNum + 52).ToString)
                    ToolTip1.SetToolTip(Reg15, "QW" & (iNum + 54).ToString)
                    ToolTip1.SetToolTip(lblO15, "QW" & (iNum + 54).ToString)
                    ToolTip1.SetToolTip(Reg16, "QW" & (iNum + 56).ToString)
                    ToolTip1.SetToolTip(lblO16, "QW" & (iNum + 56).ToString)
                    ToolTip1.SetToolTip(Reg17, "QB" & (iNum + 58).ToString)
                    ToolTip1.SetToolTip(lblO17, "QB" & (iNum + 58).ToString)
                    ToolTip1.SetToolTip(Reg18, "QB" & (iNum + 59).ToString)
                    ToolTip1.SetToolTip(lblO18, "QB" & (iNum + 59).ToString)
                    ToolTip1.SetToolTip(Reg19, "QB" & (iNum + 60).ToString)
                    ToolTip1.SetToolTip(lblO19, "QB" & (iNum + 60).ToString)
                    ToolTip1.SetToolTip(Reg20, "QB" & (iNum + 61).ToString)
                    ToolTip1.SetToolTip(lblO20, "QB" & (iNum + 61).ToString)
                    ToolTip1.SetToolTip(Reg21, "QB" & (iNum + 62).ToString)
                    ToolTip1.SetToolTip(lblO21, "QB" & (iNum + 62).ToString)
                    ToolTip1.SetToolTip(Reg22, "QB" & (iNum + 63).ToString)
                    ToolTip1.SetToolTip(lblO22, "QB" & (iNum + 63).ToString)
                    ToolTip1.SetToolTip(Reg23, "QB" & (iNum + 64).ToString)
                    ToolTip1.SetToolTip(lblO23, "QB" & (iNum + 64).ToString)
                    ToolTip1.SetToolTip(Reg24, "Q" & (iNum + 65).ToString)
                    ToolTip1.SetToolTip(lblO24, "Q" & (iNum + 65).ToString)
                    ToolTip1.SetToolTip(Reg25, "Q" & (iNum + 66).ToString)
                    ToolTip1.SetToolTip(lblO25, "Q" & (iNum + 66).ToString)
                    ToolTip1.SetToolTip(Reg26, "Q" & (iNum + 67).ToString)
                    ToolTip1.SetToolTip(lblO26, "Q" & (iNum + 67).ToString)
                    ToolTip1.SetToolTip(Reg27, "Q" & (iNum + 68).ToString)
                    ToolTip1.SetToolTip(lblO27, "Q" & (iNum + 68).ToString)
                    ToolTip1.SetToolTip(Reg28, "Q" & (iNum + 69).ToString)
                    ToolTip1.SetToolTip(lblO28, "Q" & (iNum + 69).ToString)
                    ToolTip1.SetToolTip(Reg29, "Q" & (iNum + 70).ToString)
                    ToolTip1.SetToolTip(lblO29, "Q" & (iNum + 70).ToString)
                    ToolTip1.SetToolTip(Reg30, "Q" & (iNum + 71).ToString)
                    ToolTip1.SetToolTip(lblO30, "Q" & (iNum + 71).ToString)
                    ToolTip1.SetToolTip(Reg31, "Q" & (iNum + 72).ToString)
                    ToolTip1.SetToolTip(lblO31, "Q" & (iNum + 72).ToString)
                    ToolTip1.SetToolTip(Reg32, "String - 16 byte, starting @address " & (iNum + 73).ToString)
                    ToolTip1.SetToolTip(lblO32, "String - 16 byte, starting @address " & (iNum + 73).ToString)
                    ToolTip1.SetToolTip(Reg33, "String - 16 byte, starting @address " & (iNum + 89).ToString)
                    ToolTip1.SetToolTip(lblO33, "String - 16 byte, starting @address " & (iNum + 89).ToString)
                    ToolTip1.SetToolTip(Reg34, "QB" & (iNum + 105).ToString)
                    ToolTip1.SetToolTip(lblO34, "QB" & (iNum + 105).ToString)
                    ToolTip1.SetToolTip(Reg35, "QB" & (iNum + 106).ToString)
                    ToolTip1.SetToolTip(lblO35, "QB" & (iNum + 106).ToString)
                    ToolTip1.SetToolTip(Reg36, "QB" & (iNum + 107).ToString)
                    ToolTip1.SetToolTip(lblO36, "QB" & (iNum + 107).ToString)
                    ToolTip1.SetToolTip(Reg37, "QB" & (iNum + 108).ToString)
                    ToolTip1.SetToolTip(lblO37, "QB" & (iNum + 108).ToString)
                    ' The final 19 byte string starts at 109 in both layouts, so this output set
                    ' also ends at offset 127.
                    ToolTip1.SetToolTip(Reg38, "String - 19 byte, starting @address " & (iNum + 109).ToString)
                    ToolTip1.SetToolTip(lblO38, "String - 19 byte, starting @address " & (iNum + 109).ToString)

                Else
                    ' Input registers Reg39 to Reg45 keep offsets 0 to 24, as they do in the
                    ' standard input set.
                    ToolTip1.SetToolTip(Reg39, "ID" & (iNum + 0).ToString)
                    ToolTip1.SetToolTip(lblI1, "ID" & (iNum + 0).ToString)
                    ToolTip1.SetToolTip(Reg40, "ID" & (iNum + 4).ToString)
                    ToolTip1.SetToolTip(lblI2, "ID" & (iNum + 4).ToString)
                    ToolTip1.SetToolTip(Reg41, "ID" & (iNum + 8).ToString)
                    ToolTip1.SetToolTip(lblI3, "ID" & (iNum + 8).ToString)
                    ToolTip1.SetToolTip(Reg42, "ID" & (iNum + 12).ToString)
                    ToolTip1.SetToolTip(lblI4, "ID" & (iNum + 12).ToString)
                    ToolTip1.SetToolTip(Reg43, "ID" & (iNum + 16).ToString)
                    ToolTip1.SetToolTip(lblI5, "ID" & (iNum + 16).ToString)
                    ToolTip1.SetToolTip(Reg44, "ID" & (iNum + 20).ToString)
                    ToolTip1.SetToolTip(lblI6, "ID" & (iNum + 20).ToString)
                    ToolTip1.SetToolTip(Reg45, "ID" & (iNum + 24).ToString)
                    ToolTip1.SetToolTip(lblI7, "ID" & (iNum + 24).ToString)
                    ' Uses the same offsets 26, 28, 29 and 30 as the alternate output bank, so
                    ' inputs and outputs keep matching offsets within one layout.
                    ToolTip1.SetToolTip(Reg46, "ID" & (iNum + 26).ToString)
                    ToolTip1.SetToolTip(lblI8, "ID" & (iNum + 26).ToString)
                    ' With iNum = 64, Reg46 to Reg49 read ID90, ID92, ID93 and ID94.
                    ToolTip1.SetToolTip(Reg47, "ID" & (iNum + 28).ToString)
                    ToolTip1.SetToolTip(lblI9, "ID" & (iNum + 28).ToString)
                    ToolTip1.SetToolTip(Reg48, "ID" & (iNum + 29).ToString)
                    ToolTip1.SetToolTip(lblI10, "ID" & (iNum + 29).ToString)
                    ToolTip1.SetToolTip(Reg49, "ID" & (iNum + 30).ToString)
                    ToolTip1.SetToolTip(lblI11, "ID" & (iNum + 30).ToString)
                    ' From Reg50 onward the input offsets return to the standard 44 and 48,
                    ' followed by the word entries at 52.
                    ToolTip1.SetToolTip(Reg50, "ID" & (iNum + 44).ToString)
                    ToolTip1.SetToolTip(lblI12, "ID" & (iNum + 44).ToString)
                    ToolTip1.SetToolTip(Reg51, "ID" & (iNum + 48).ToString)
                    ToolTip1.SetToolTip(lblI13, "ID" & (iNum + 48).ToString)
                    ToolTip1.SetToolTip(Reg52, "IW" & (iNum + 52).ToString)
                    ToolTip1.SetToolTip(lblI14, "IW" & (iNum + 52).ToString)
                    ToolTip1.SetToolTip(Reg53, "IW" & (iNum + 54).ToString)
                    ToolTip1.SetToolTip(lblI15, "IW" & (iNum + 54).ToString)
                    ToolTip1.SetToolTip(Reg54, "IW" & (iNum + 56).ToString)
                    ToolTip1.SetToolTip(lblI16, "IW" & (iNum + 56).ToString)
                    ToolTip1.SetToolTip(Reg55, "IB" & (iNum + 58).ToString)
                    ToolTip1.SetToolTip(lblI17, "IB" & (iNum + 58).ToString)
                    ToolTip1.SetToolTip(Reg56, "IB" & (iNum + 59).ToString)
                    ToolTip1.SetToolTip(lblI18, "IB" & (iNum + 59).ToString)
                    ToolTip1.SetToolTip(Reg57, "IB" & (iNum + 60).ToString)
                    ToolTip1.SetToolTip(lblI19, "IB" & (iNum + 60).ToString)
                    ToolTip1.SetToolTip(Reg58, "IB" & (iNum + 61).ToString)
                    ToolTip1.SetToolTip(lblI20, "IB" & (iNum + 61).ToString)
                    ToolTip1.SetToolTip(Reg59, "IB" & (iNum + 62).ToString)
                    ToolTip1.SetToolTip(lblI21, "IB" & (iNum + 62).ToString)
                    ToolTip1.SetToolTip(Reg60, "IB" & (iNum + 63).ToString)
                    ToolTip1.SetToolTip(lblI22, "IB" & (iNum + 63).ToString)
                    ToolTip1.SetToolTip(Reg61, "IB" & (iNum + 64).ToString)
                    ToolTip1.SetToolTip(lblI23, "IB" & (iNum + 64).ToString)
                    ToolTip1.SetToolTip(Reg62, "I" & (iNum + 65).ToString)
                    ToolTip1.SetToolTip(lblI24, "I" & (iNum + 65).ToString)
                    ToolTip1.SetToolTip(Reg63, "I" & (iNum + 66).ToString)
                    ToolTip1.SetToolTip(lblI25, "I" & (iNum + 66).ToString)
                    ToolTip1.SetToolTip(Reg64, "I" & (iNum + 67).ToString)
                    ToolTip1.SetToolTip(lblI26, "I" & (iNum + 67).ToString)
                    ToolTip1.SetToolTip(Reg65, "I" & (iNum + 68).ToString)
                    ToolTip1.SetToolTip(lblI27, "I" & (iNum + 68).ToString)
                    ToolTip1.SetToolTip(Reg66, "I" & (iNum + 69).ToString)
                    ToolTip1.SetToolTip(lblI28, "I" & (iNum + 69).ToString)
                    ToolTip1.SetToolTip(Reg67, "I" & (iNum + 70).ToString)
                    ToolTip1.SetToolTip(lblI29, "I" & (iNum + 70).ToString)
                    ToolTip1.SetToolTip(Reg68, "I" & (iNum + 71).ToString)
                    ToolTip1.SetToolTip(lblI30, "I" & (iNum + 71).ToString)
                    ToolTip1.SetToolTip(Reg69, "I" & (iNum + 72).ToString)
                    ToolTip1.SetToolTip(lblI31, "I" & (iNum + 72).ToString)
                    ' This branch has no blnIsBlockENETfirm test, so Reg70 and Reg71 are labelled
                    ' as 16 byte strings here whatever that flag holds.
                    ToolTip1.SetToolTip(Reg70, "String - 16 byte, starting @address " & (iNum + 73).ToString)
                    ToolTip1.SetToolTip(lblI32, "String - 16 byte, starting @address " & (iNum + 73).ToString)
                    ToolTip1.SetToolTip(Reg71, "String - 16 byte, starting @address " & (iNum + 89).ToString)
                    ToolTip1.SetToolTip(lblI33, "String - 16 byte, starting @address " & (iNum + 89).ToString)
                    ' The 23 byte string starts at 105 in both input layouts, so this input set
                    ' also ends at offset 127.
                    ToolTip1.SetToolTip(Reg72, "String - 23 byte, starting @address " & (iNum + 105).ToString)
                    ToolTip1.SetToolTip(lblI34, "String - 23 byte, starting @address " & (iNum + 105).ToString)

                End If
            End If

        Catch e As Exception
                ' Errors are shown only when blnFACTORY is set. Otherwise they are swallowed and
                ' the caller gets no signal.
                If blnFACTORY Then MsgBox(e.ToString)
        End Try


    End Sub
#End Region

#End Region

End Class
