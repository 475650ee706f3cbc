Partial Friend NotInheritable Class StringTable

	''' <summary>
	''' The table's own data is not part of this source. This part fills the two fields with a
	''' placeholder that shows no words: UTF-16 text, each two-byte slot holding a private-use
	''' character of its own (U+E000 plus the slot's index, modulo 6400). Distinct slices differ,
	''' equal slices agree, and paths and names built from them are legal.
	''' </summary>
	Shared Sub New()
		' The array is 20456 bytes long, which is exactly where the last accessor's range ends
		' (20440 plus 16), so every range read below lies inside it. An accessor that reaches past
		' this end makes GetString throw ArgumentOutOfRangeException.
		Dim data(20456 - 1) As Byte
		' Steps by two because each UTF-16 code unit takes two bytes. With an even length, the
		' last pass writes bytes 20454 and 20455, so i + 1 never runs past the array.
		For i As Integer = 0 To data.Length - 1 Step 2
			' Mod binds tighter than +, so c is &HE000 plus (slot Mod 6400) and stays between
			' &HE000 and &HF8FF. Slot 0 gives &HE000, slot 6399 gives &HF8FF, and slot 6400 (byte
			' 12800) starts over at &HE000.
			Dim c As Integer = &HE000 + (i \ 2) Mod 6400
			' The low byte goes first, which is the little-endian order Encoding.Unicode decodes.
			' For slot 1, c is &HE001, so byte 2 gets &H01 and byte 3 gets &HE0.
			data(i) = CByte(c And &HFF)
			' c is at most &HF8FF, so c >> 8 is at most &HF8 and CByte cannot overflow.
			data(i + 1) = CByte(c >> 8)
		Next
		' The project folder is ReadText768Length8; ReadText768Length10 is that folder with the
		' separator that Dir(folder) and the copies into it need.
		data(776) = CByte(AscW(IO.Path.DirectorySeparatorChar))
		' Bytes 776 and 777 form one slot, the fifth character counted from byte 768. The
		' separator Path gives is an ASCII character, so its high byte is 0 and the slot decodes
		' to exactly that character.
		data(777) = 0
		' A file dialog's filter is a description and a pattern joined by "|": the import and
		' export filters end in "|*." and the dialogs' default extension, DecodeTextAt3040Len16.
		Dim pattern() As Byte = System.Text.Encoding.Unicode.GetBytes("|*.")
		' 15136 + 88 = 15224 and 16128 + 86 = 16214 are the end offsets of DecodeTextAt15136Len88
		' and DecodeTextAt16128Len86. Each of those texts therefore gets its last 22 bytes
		' rewritten here.
		For Each filterEnd As Integer In {15136 + 88, 16128 + 86}
			' pattern is 6 bytes, three UTF-16 units. For the first filter it lands at bytes 15202
			' to 15207, just before the 16 bytes that the next line writes at 15208 to 15223.
			Array.Copy(pattern, 0, data, filterEnd - 16 - pattern.Length, pattern.Length)
			' This reads bytes 3040 to 3055 as they stand at this point, so any change to that
			' range must come before the loop to reach the filters. Both targets lie above 15000,
			' so the source is never overwritten, and the two passes give the same result in
			' either order.
			Array.Copy(data, 3040, data, filterEnd - 16, 16)
		Next
		' Both fields are set only here, and each accessor casts them back with CType. The shared
		' constructor runs before the class's first shared member is used, so no accessor can see
		' them unset.
		_encodedData = data
		' GetString takes its index and count in bytes, so every accessor ending in LenN or
		' LengthN returns N / 2 characters; for example, ReadText162Length12 returns six.
		_textEncoding = System.Text.Encoding.Unicode
	End Sub

	''' <summary>
	''' Offset 3 is odd, so the single character read here is built from the high byte of slot 1 and
	''' the low byte of slot 2, not from one slot.
	''' </summary>
	Friend Shared Function ReadText3Length2() As Object
		' GetString builds a new String on every call, so results of these accessors should be
		' compared with = or String.Equals rather than Is.
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 3, 2)
	End Function

	''' <summary>
	''' One character at byte 160. Every CommandPrefix accessor below, and ShortLabelSeparator,
	''' append this same character.
	''' </summary>
	Friend Shared Function ReadText160Length2() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 160, 2)
	End Function

	''' <summary>
	''' Starts at 162, exactly where ReadText160Length2 ends, so the two ranges are neighbours
	''' covering bytes 160 to 173 without overlap.
	''' </summary>
	Friend Shared Function ReadText162Length12() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 162, 12)
	End Function

	Friend Shared Function ReadText230Length12() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 230, 12)
	End Function

	Friend Shared Function DecodeTextAt308Len2() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 308, 2)
	End Function

	Friend Shared Function ReadText376Length12() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 376, 12)
	End Function

	Friend Shared Function DecodeTextAt394Len6() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 394, 6)
	End Function

	''' <summary>
	''' The first of the four characters that ReadText768Length8 returns.
	''' </summary>
	Friend Shared Function ReadText768Length2() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 768, 2)
	End Function

	''' <summary>
	''' Bytes 768 to 775. The constructor's write at 776 lies just past this range, so it does not
	''' change this text.
	''' </summary>
	Friend Shared Function ReadText768Length8() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 768, 8)
	End Function

	Friend Shared Function ReadText768Length10() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 768, 10)
	End Function

	Friend Shared Function ReadText2068Length10() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 2068, 10)
	End Function

	''' <summary>
	''' Three characters, the same as the first three of the fifteen that DecodeTextAt2798Len30
	''' returns.
	''' </summary>
	Friend Shared Function DecodeTextAt2798Len6() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 2798, 6)
	End Function

	Friend Shared Function DecodeTextAt2798Len30() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 2798, 30)
	End Function

	''' <summary>
	''' Eight characters. The constructor copies exactly these bytes into both filter texts, so the
	''' last eight characters of each filter always equal this result.
	''' </summary>
	Friend Shared Function DecodeTextAt3040Len16() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 3040, 16)
	End Function

	Friend Shared Function ReadText3148Length2() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 3148, 2)
	End Function

	''' <summary>
	''' Two characters, the same as the first two of the three that ReadText3208Length6 returns.
	''' </summary>
	Friend Shared Function DecodeTextAt3208Len4() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 3208, 4)
	End Function

	Friend Shared Function ReadText3208Length6() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 3208, 6)
	End Function

	Friend Shared Function DecodeTextAt3508Len40() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 3508, 40)
	End Function

	Friend Shared Function ReadText3954Length4() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 3954, 4)
	End Function

	Friend Shared Function ReadText3960Length10() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 3960, 10)
	End Function

	Friend Shared Function DecodeTextAt4048Len10() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 4048, 10)
	End Function

	Friend Shared Function ReadText5208Length16() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 5208, 16)
	End Function

	''' <summary>
	''' Eleven characters, from byte 5474 to 5495. It ends where DecodeTextAt5496Len4 and
	''' ReadText5496Length10 begin, so the three ranges touch but do not overlap.
	''' </summary>
	Friend Shared Function ReadText5474Length22() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 5474, 22)
	End Function

	''' <summary>
	''' The first two of the five characters that ReadText5496Length10 returns.
	''' </summary>
	Friend Shared Function DecodeTextAt5496Len4() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 5496, 4)
	End Function

	Friend Shared Function ReadText5496Length10() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 5496, 10)
	End Function

	Friend Shared Function DecodeTextAt6286Len16() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 6286, 16)
	End Function

	Friend Shared Function DecodeTextAt8424Len10() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 8424, 10)
	End Function

	Friend Shared Function DecodeTextAt8482Len10() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 8482, 10)
	End Function

	Friend Shared Function ReadText8788Length8() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 8788, 8)
	End Function

	Friend Shared Function DecodeTextAt9048Len8() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 9048, 8)
	End Function

	Friend Shared Function DecodeTextAt9710Len50() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 9710, 50)
	End Function

	Friend Shared Function DecodeTextAt10404Len62() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 10404, 62)
	End Function

	Friend Shared Function DecodeTextAt10976Len30() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 10976, 30)
	End Function

	Friend Shared Function DecodeTextAt12710Len50() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 12710, 50)
	End Function

	Friend Shared Function DecodeTextAt13216Len44() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 13216, 44)
	End Function

	Friend Shared Function DecodeTextAt13530Len34() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 13530, 34)
	End Function

	Friend Shared Function DecodeTextAt14092Len32() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 14092, 32)
	End Function

	''' <summary>
	''' Read after the constructor's changes, this 44-character text has "|*." as characters 34 to
	''' 36 and the copied eight characters as 37 to 44.
	''' </summary>
	Friend Shared Function DecodeTextAt15136Len88() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 15136, 88)
	End Function

	Friend Shared Function DecodeTextAt15688Len50() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 15688, 50)
	End Function

	''' <summary>
	''' Ends at byte 16120, eight bytes before DecodeTextAt16128Len86 starts, so the constructor's
	''' writes from 16192 on do not reach it.
	''' </summary>
	Friend Shared Function DecodeTextAt16058Len62() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 16058, 62)
	End Function

	''' <summary>
	''' 43 characters. After the constructor runs, "|*." is characters 33 to 35 and the copied eight
	''' characters are 36 to 43.
	''' </summary>
	Friend Shared Function DecodeTextAt16128Len86() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 16128, 86)
	End Function

	Friend Shared Function DecodeTextAt16310Len38() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 16310, 38)
	End Function

	Friend Shared Function DecodeTextAt16522Len40() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 16522, 40)
	End Function

	Friend Shared Function DecodeTextAt16716Len18() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 16716, 18)
	End Function

	Friend Shared Function DecodeTextAt18258Len38() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 18258, 38)
	End Function

	Friend Shared Function DecodeTextAt19276Len36() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 19276, 36)
	End Function

	''' <summary>
	''' A literal rather than a slice of the table, so it is always "0.00", the Format pattern for
	''' two decimal places.
	''' </summary>
	Friend Shared Function AngleFormat() As Object
		Return "0.00"
	End Function

	''' <summary>
	''' The CommandCode accessors each read 4 bytes, which is two characters. The matching
	''' CommandPrefix accessors append the character from byte 160, giving three.
	''' </summary>
	Friend Shared Function ArcCommandCode() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 19908, 4)
	End Function

	''' <summary>
	''' Three characters: the two of ArcCommandCode, then the one of ReadText160Length2.
	''' </summary>
	Friend Shared Function ArcCommandPrefix() As Object
		Return ArcCommandCode() & ReadText160Length2()
	End Function

	Friend Shared Function BlockCommandCode() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 19916, 4)
	End Function

	Friend Shared Function CaptionSlip10() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 19920, 16)
	End Function

	Friend Shared Function CaptionSlip9() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 19936, 16)
	End Function

	''' <summary>
	''' Built from PieCommandCode, so its first two characters are always those of PieCommandCode.
	''' </summary>
	Friend Shared Function CircleCommandPrefix() As Object
		Return PieCommandCode() & ReadText160Length2()
	End Function

	''' <summary>
	''' DefaultFontName and FontName read separate ranges (19956 and 20016), so changing one range's
	''' bytes leaves the other result as it was.
	''' </summary>
	Friend Shared Function DefaultFontName() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 19956, 16)
	End Function

	Friend Shared Function FillColorCommandCode() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 19972, 4)
	End Function

	Friend Shared Function FillRectangleCommandCode() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 19976, 4)
	End Function

	Friend Shared Function FilledModeCode1() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 19980, 4)
	End Function

	Friend Shared Function FilledModeCode2() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 19984, 4)
	End Function

	Friend Shared Function FlagCommandPrefix() As Object
		Return OrientationCommandCode() & ReadText160Length2()
	End Function

	Friend Shared Function FontColorCommandCode() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 19992, 4)
	End Function

	Friend Shared Function FontCommand() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 19996, 16)
	End Function

	Friend Shared Function FontFaceCommandCode() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 20012, 4)
	End Function

	''' <summary>
	''' The only accessor declared As String. The others are typed Object but still hold the String
	''' that GetString or a literal gives.
	''' </summary>
	Friend Shared Function FontName() As String
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 20016, 16)
	End Function

	Friend Shared Function HeaderA4Col5() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 20032, 16)
	End Function

	Friend Shared Function HeaderA4Col7() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 20048, 16)
	End Function

	Friend Shared Function HeaderColumnCode() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 20064, 4)
	End Function

	Friend Shared Function HeaderColumnQty1() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 20068, 16)
	End Function

	Friend Shared Function HeaderColumnQty2() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 20084, 16)
	End Function

	Friend Shared Function HeaderColumnQty3() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 20100, 16)
	End Function

	Friend Shared Function HeaderDescription() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 20116, 16)
	End Function

	''' <summary>
	''' Like AngleFormat, HexPadding and HexPrefix are literals and do not depend on the byte table.
	''' </summary>
	Friend Shared Function HexPadding() As Object
		Return "00000"
	End Function

	''' <summary>
	''' "&amp;H" is the prefix that Visual Basic's own conversions read as hexadecimal; for example,
	''' Val("&amp;H1F") gives 31.
	''' </summary>
	Friend Shared Function HexPrefix() As Object
		Return "&H"
	End Function

	Friend Shared Function LabelCommandPrefix() As Object
		Return TextCommandCode() & ReadText160Length2()
	End Function

	Friend Shared Function LabelRecipient() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 20144, 16)
	End Function

	Friend Shared Function LabelSender() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 20160, 16)
	End Function

	Friend Shared Function LabelTextEnd() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 20176, 4)
	End Function

	Friend Shared Function LabelTextStart() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 20180, 4)
	End Function

	''' <summary>
	''' LineCommandPrefix and RectangleCommandPrefix both return RectangleCommandCode() &amp;
	''' ReadText160Length2(), so they always give equal strings.
	''' </summary>
	Friend Shared Function LineCommandPrefix() As Object
		Return RectangleCommandCode() & ReadText160Length2()
	End Function

	Friend Shared Function MarkLimitX() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 20188, 4)
	End Function

	Friend Shared Function MarkLimitY() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 20192, 4)
	End Function

	Friend Shared Function MarkLine1() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 20196, 4)
	End Function

	Friend Shared Function MarkLine2() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 20200, 4)
	End Function

	Friend Shared Function MarkSuffix() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 20204, 4)
	End Function

	Friend Shared Function OrientationCommandCode() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 20208, 4)
	End Function

	Friend Shared Function OrientationHorizontal() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 20212, 4)
	End Function

	''' <summary>
	''' Format(True, "") gives "True", so after UCase this returns "TRUE" whatever the byte table
	''' holds.
	''' </summary>
	Friend Shared Function OrientationResetCode() As Object
		Return UCase(Format(True, ""))
	End Function

	Friend Shared Function OrientationVertical() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 20220, 4)
	End Function

	Friend Shared Function PenColorCommandCode() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 20224, 4)
	End Function

	Friend Shared Function PieCommandCode() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 20228, 4)
	End Function

	''' <summary>
	''' Built from FontColorCommandCode, so changing that code's bytes changes both results.
	''' </summary>
	Friend Shared Function PixelCommandPrefix() As Object
		Return FontColorCommandCode() & ReadText160Length2()
	End Function

	Friend Shared Function PointCommandPrefix() As Object
		Return PenColorCommandCode() & ReadText160Length2()
	End Function

	Friend Shared Function PolygonCommandPrefix() As Object
		Return FillColorCommandCode() & ReadText160Length2()
	End Function

	Friend Shared Function RawCommandPrefix() As Object
		Return FontFaceCommandCode() & ReadText160Length2()
	End Function

	Friend Shared Function ReadDialogCaption() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 20248, 16)
	End Function

	Friend Shared Function RectangleCommandCode() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 20264, 4)
	End Function

	Friend Shared Function RectangleCommandPrefix() As Object
		Return RectangleCommandCode() & ReadText160Length2()
	End Function

	Friend Shared Function ShortLabelCommandPrefix() As Object
		Return BlockCommandCode() & ReadText160Length2()
	End Function

	''' <summary>
	''' The same character that ends every CommandPrefix accessor.
	''' </summary>
	Friend Shared Function ShortLabelSeparator() As Object
		Return ReadText160Length2()
	End Function

	''' <summary>
	''' ShortLabelTextEnd and ShortLabelTextStart only forward to LabelTextEnd and LabelTextStart,
	''' so each pair always gives equal strings.
	''' </summary>
	Friend Shared Function ShortLabelTextEnd() As Object
		Return LabelTextEnd()
	End Function

	Friend Shared Function ShortLabelTextStart() As Object
		Return LabelTextStart()
	End Function

	Friend Shared Function SubtitleScroll() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 20288, 16)
	End Function

	Friend Shared Function TextCommandCode() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 20304, 4)
	End Function

	Friend Shared Function TitleA4Report() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 20308, 16)
	End Function

	Friend Shared Function TitleB4Report() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 20324, 16)
	End Function

	Friend Shared Function TitleOrderPoint() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 20340, 16)
	End Function

	Friend Shared Function TitleRequirement() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 20356, 16)
	End Function

	Friend Shared Function TitleRequirementDebug() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 20372, 16)
	End Function

	''' <summary>
	''' Four bytes, two characters, while the other Title accessors read 16 bytes, eight characters.
	''' </summary>
	Friend Shared Function TitleSlipPrefix() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 20388, 4)
	End Function

	Friend Shared Function TitleStockDebug() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 20392, 16)
	End Function

	Friend Shared Function TitleStockScroll() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 20408, 16)
	End Function

	Friend Shared Function TitleUsageDebug() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 20424, 16)
	End Function

	''' <summary>
	''' Reads the table's last 16 bytes, 20440 to 20455.
	''' </summary>
	Friend Shared Function doj() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 20440, 16)
	End Function
End Class
