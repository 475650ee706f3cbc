' Decodes fixed slices of one shared byte array into text on demand: every accessor casts
' _textEncoding to System.Text.Encoding and _encodedData to a Byte array, then calls GetString
' with a hard-coded byte offset and byte count that its name repeats. The two Shared ReadOnly
' fields are the only state, and each accessor reads both, so both must hold values of those types
' before any accessor runs. Ranges overlap, nest or sit back to back, so one stretch of bytes can
' feed several accessors. Nothing is cached, and with Option Strict Off callers can use the Object
' results late-bound.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic
Partial Friend NotInheritable Class StringTable

	''' <summary>
	''' Every accessor slices this store. Being Shared ReadOnly, it can be assigned only in a field
	''' initializer or the Shared constructor, so all offsets below are fixed against whatever array
	''' that assignment supplies. If the value is not a Byte array, the CType in each accessor
	''' throws InvalidCastException. If it is Nothing, GetString throws ArgumentNullException.
	''' </summary>
	Private Shared ReadOnly _encodedData As Object
	''' <summary>
	''' Held as Object and cast on each call. If it is Nothing, calling GetString on the cast result
	''' throws NullReferenceException before any bytes are read. One encoding decodes every slice,
	''' so how many characters a byte count yields depends on that encoding alone, and a slice edge
	''' that splits a multi-byte sequence is handled by the encoding's decoder fallback.
	''' </summary>
	Private Shared ReadOnly _textEncoding As Object

	''' <summary>
	''' Reads bytes 13354 through 13361, since the last index is offset plus count minus one: 13354
	''' + 8 - 1 = 13361. The next byte, 13362, is where TextAt13362Len10 starts, so the two decode
	''' back-to-back stretches. GetString throws ArgumentOutOfRangeException if 13354 + 8 exceeds
	''' the array length.
	''' </summary>
	Friend Shared Function TextAt13354Len8() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 13354, 8)
	End Function

	''' <summary>
	''' Spans bytes 10734 through 10791 and ends one byte before TextAt10792Len4 begins. Moving
	''' either offset alone would make the two ranges overlap or leave a gap between them.
	''' </summary>
	Friend Shared Function TextAt10734Len58() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 10734, 58)
	End Function

	Friend Shared Function TextAt12954Len30() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 12954, 30)
	End Function

	Friend Shared Function TextAt17374Len6() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 17374, 6)
	End Function

	''' <summary>
	''' Bytes 11324 through 11357 begin right after TextAt11306Len18, which covers 11306 through
	''' 11323.
	''' </summary>
	Friend Shared Function TextAt11324Len34() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 11324, 34)
	End Function

	Friend Shared Function TextAt14078Len10() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 14078, 10)
	End Function

	''' <summary>
	''' Covers 86 bytes, 17246 through 17331. No result is kept, so each call runs GetString again
	''' and returns a fresh string.
	''' </summary>
	Friend Shared Function TextAt17246Len86() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 17246, 86)
	End Function

	''' <summary>
	''' Covers bytes 4266 through 4297 and directly follows TextAt4260Len6, whose 6 bytes end at
	''' 4265.
	''' </summary>
	Friend Shared Function TextAt4266Len32() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 4266, 32)
	End Function

	''' <summary>
	''' Bytes 4460 through 4471. TextAt4460Len6 reads the first 6 of these same bytes, and
	''' TextAt4472Len10 starts right after byte 4471. TextAt4444Len16 ends at 4459, just before this
	''' range.
	''' </summary>
	Friend Shared Function TextAt4460Len12() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 4460, 12)
	End Function

	''' <summary>
	''' Bytes 4370 through 4385 are followed at once by TextAt4386Len6 (4386 to 4391) and then
	''' TextAt4392Len10, giving three adjacent ranges.
	''' </summary>
	Friend Shared Function TextAt4370Len16() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 4370, 16)
	End Function

	''' <summary>
	''' Bytes 4212 through 4227. No other accessor shown reads inside this range.
	''' </summary>
	Friend Shared Function TextAt4212Len16() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 4212, 16)
	End Function

	Friend Shared Function TextAt4574Len8() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 4574, 8)
	End Function

	Friend Shared Function TextAt10792Len4() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 10792, 4)
	End Function

	Friend Shared Function TextAt4496Len6() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 4496, 6)
	End Function

	''' <summary>
	''' Starts at 13362, the first byte past TextAt13354Len8's range, and ends at 13371.
	''' </summary>
	Friend Shared Function TextAt13362Len10() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 13362, 10)
	End Function

	Friend Shared Function TextAt3950Len4() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 3950, 4)
	End Function

	''' <summary>
	''' The count 48 is the number of bytes taken, not the number of characters returned. The
	''' character count follows from _textEncoding.
	''' </summary>
	Friend Shared Function TextAt2304Len48() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 2304, 48)
	End Function

	Friend Shared Function TextAt14958Len18() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 14958, 18)
	End Function

	Friend Shared Function TextAt11978Len34() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 11978, 34)
	End Function

	Friend Shared Function TextAt11696Len14() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 11696, 14)
	End Function

	Friend Shared Function TextAt2674Len26() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 2674, 26)
	End Function

	''' <summary>
	''' Bytes 2520 through 2539 fully contain TextAt2522Len16 (2522 to 2537), which leaves out the
	''' first 2 and the last 2 bytes of this range.
	''' </summary>
	Friend Shared Function TextAt2520Len20() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 2520, 20)
	End Function

	Friend Shared Function TextAt19794Len62() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 19794, 62)
	End Function

	Friend Shared Function TextAt14374Len24() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 14374, 24)
	End Function

	Friend Shared Function TextAt15344Len14() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 15344, 14)
	End Function

	Friend Shared Function TextAt5200Len8() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 5200, 8)
	End Function

	Friend Shared Function TextAt14624Len14() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 14624, 14)
	End Function

	''' <summary>
	''' Nested inside TextAt2520Len20: it starts 2 bytes later and stops 2 bytes earlier, since 2522
	''' + 16 - 1 = 2537 against 2539.
	''' </summary>
	Friend Shared Function TextAt2522Len16() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 2522, 16)
	End Function

	Friend Shared Function TextAt18938Len28() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 18938, 28)
	End Function

	Friend Shared Function TextAt18664Len38() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 18664, 38)
	End Function

	Friend Shared Function TextAt18232Len26() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 18232, 26)
	End Function

	Friend Shared Function TextAt18022Len36() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 18022, 36)
	End Function

	''' <summary>
	''' The widest early range, bytes 394 through 489. It contains the ranges read by TextAt406Len4,
	''' TextAt408Len2, TextAt422Len2, TextAt460Len6 and TextAt466Len2, so changing bytes here
	''' changes all six results.
	''' </summary>
	Friend Shared Function TextAt394Len96() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 394, 96)
	End Function

	Friend Shared Function TextAt16742Len86() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 16742, 86)
	End Function

	''' <summary>
	''' Bytes 186 through 205 enclose both ranges that start at 188: TextAt188Len16, which ends at
	''' 203, and TextAt188Len6, which ends at 193.
	''' </summary>
	Friend Shared Function TextAt186Len20() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 186, 20)
	End Function

	Friend Shared Function TextAt8452Len24() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 8452, 24)
	End Function

	Friend Shared Function TextAt242Len10() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 242, 10)
	End Function

	Friend Shared Function TextAt2556Len6() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 2556, 6)
	End Function

	Friend Shared Function TextAt6794Len12() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 6794, 12)
	End Function

	Friend Shared Function TextAt7042Len10() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 7042, 10)
	End Function

	Friend Shared Function TextAt3256Len20() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 3256, 20)
	End Function

	''' <summary>
	''' Bytes 2048 through 2067. TextAt2060Len8 reads the last 8 of them, 2060 through 2067.
	''' </summary>
	Friend Shared Function TextAt2048Len20() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 2048, 20)
	End Function

	''' <summary>
	''' Bytes 3816 through 3827. TextAt3822Len6 also reads the final 6 of them.
	''' </summary>
	Friend Shared Function TextAt3816Len12() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 3816, 12)
	End Function

	Friend Shared Function TextAt1784Len12() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 1784, 12)
	End Function

	''' <summary>
	''' Bytes 408 and 409 are the last two of TextAt406Len4's range, and both lie inside
	''' TextAt394Len96 as well.
	''' </summary>
	Friend Shared Function TextAt408Len2() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 408, 2)
	End Function

	Friend Shared Function TextAt9614Len20() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 9614, 20)
	End Function

	Friend Shared Function TextAt6380Len20() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 6380, 20)
	End Function

	Friend Shared Function TextAt4148Len8() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 4148, 8)
	End Function

	''' <summary>
	''' Bytes 406 through 409. Its second half is the range TextAt408Len2 reads.
	''' </summary>
	Friend Shared Function TextAt406Len4() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 406, 4)
	End Function

	''' <summary>
	''' A 2-byte slice, the smallest count used here. Every count in this class is even, and none is
	''' zero.
	''' </summary>
	Friend Shared Function TextAt878Len2() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 878, 2)
	End Function

	Friend Shared Function TextAt1666Len18() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 1666, 18)
	End Function

	Friend Shared Function TextAt2476Len14() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 2476, 14)
	End Function

	''' <summary>
	''' Shares its start with TextAt188Len6, so at the byte level the 6-byte accessor reads a prefix
	''' of these 16 bytes. Both ranges lie within TextAt186Len20.
	''' </summary>
	Friend Shared Function TextAt188Len16() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 188, 16)
	End Function

	Friend Shared Function TextAt15796Len16() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 15796, 16)
	End Function

	''' <summary>
	''' Bytes 16244 through 16261 follow TextAt16238Len6 (16238 to 16243) without a gap.
	''' </summary>
	Friend Shared Function TextAt16244Len18() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 16244, 18)
	End Function

	Friend Shared Function TextAt16484Len10() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 16484, 10)
	End Function

	Friend Shared Function TextAt16828Len14() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 16828, 14)
	End Function

	Friend Shared Function TextAt7012Len16() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 7012, 16)
	End Function

	''' <summary>
	''' Bytes 11306 through 11323. TextAt11324Len34 begins at the very next byte.
	''' </summary>
	Friend Shared Function TextAt11306Len18() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 11306, 18)
	End Function

	Friend Shared Function TextAt11112Len10() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 11112, 10)
	End Function

	Friend Shared Function TextAt11024Len14() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 11024, 14)
	End Function

	''' <summary>
	''' Bytes 11474 through 11491 close a chain of three adjacent ranges: TextAt11446Len18 (11446 to
	''' 11463), then TextAt11464Len10 (11464 to 11473), then this one.
	''' </summary>
	Friend Shared Function TextAt11474Len18() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 11474, 18)
	End Function

	''' <summary>
	''' Bytes 7630 through 7651 start right after TextAt7616Len14 (7616 to 7629). TextAt7630Len8
	''' takes the first 8 of them.
	''' </summary>
	Friend Shared Function TextAt7630Len22() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 7630, 22)
	End Function

	''' <summary>
	''' TextAt7388Len8 reads the first 8 of these 22 bytes, so the two results are decoded from a
	''' shared leading byte run.
	''' </summary>
	Friend Shared Function TextAt7388Len22() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 7388, 22)
	End Function

	''' <summary>
	''' Bytes 7156 through 7177. TextAt7156Len8 takes the first 8 of them, and TextAt7144Len12 ends
	''' at 7155, just before this range.
	''' </summary>
	Friend Shared Function TextAt7156Len22() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 7156, 22)
	End Function

	''' <summary>
	''' Bytes 9846 through 9905 begin right after TextAt9838Len8 (9838 to 9845).
	''' </summary>
	Friend Shared Function TextAt9846Len60() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 9846, 60)
	End Function

	Friend Shared Function TextAt3174Len32() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 3174, 32)
	End Function

	Friend Shared Function TextAt5132Len8() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 5132, 8)
	End Function

	''' <summary>
	''' Ends on the same byte as TextAt5054Len48, which starts 4 bytes earlier: 5054 + 48 = 5058 +
	''' 44 = 5102, so both stop at 5101.
	''' </summary>
	Friend Shared Function TextAt5058Len44() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 5058, 44)
	End Function

	Friend Shared Function TextAt312Len18() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 312, 18)
	End Function

	''' <summary>
	''' At 98 bytes this is one of the longer slices. An array shorter than 9410 bytes makes this
	''' call throw ArgumentOutOfRangeException.
	''' </summary>
	Friend Shared Function TextAt9312Len98() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 9312, 98)
	End Function

	Friend Shared Function TextAt516Len6() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 516, 6)
	End Function

	''' <summary>
	''' Bytes 11674 through 11695 end right where TextAt11696Len14 begins.
	''' </summary>
	Friend Shared Function TextAt11674Len22() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 11674, 22)
	End Function

	''' <summary>
	''' Reads the first 6 of the 16 bytes TextAt188Len16 reads, and 2 bytes in from TextAt186Len20's
	''' start.
	''' </summary>
	Friend Shared Function TextAt188Len6() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 188, 6)
	End Function

	Friend Shared Function TextAt744Len6() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 744, 6)
	End Function

	Friend Shared Function TextAt13458Len4() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 13458, 4)
	End Function

	Friend Shared Function TextAt2060Len8() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 2060, 8)
	End Function

	Friend Shared Function TextAt19886Len6() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 19886, 6)
	End Function

	''' <summary>
	''' Bytes 19754 through 19771. The next range up, TextAt19794Len62, starts 22 bytes later.
	''' </summary>
	Friend Shared Function TextAt19754Len18() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 19754, 18)
	End Function

	Friend Shared Function TextAt19582Len22() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 19582, 22)
	End Function

	Friend Shared Function TextAt19418Len18() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 19418, 18)
	End Function

	''' <summary>
	''' Bytes 19132 through 19149 are followed directly by TextAt19150Len24 and then
	''' TextAt19174Len16, three consecutive ranges.
	''' </summary>
	Friend Shared Function TextAt19132Len18() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 19132, 18)
	End Function

	Friend Shared Function TextAt19024Len24() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 19024, 24)
	End Function

	Friend Shared Function TextAt18752Len8() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 18752, 8)
	End Function

	Friend Shared Function TextAt18702Len24() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 18702, 24)
	End Function

	Friend Shared Function TextAt18468Len12() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 18468, 12)
	End Function

	''' <summary>
	''' Bytes 18296 through 18313. TextAt18314Len12 starts at the next byte.
	''' </summary>
	Friend Shared Function TextAt18296Len18() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 18296, 18)
	End Function

	Friend Shared Function TextAt18088Len14() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 18088, 14)
	End Function

	Friend Shared Function TextAt17980Len18() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 17980, 18)
	End Function

	''' <summary>
	''' Bytes 17794 through 17807. No other accessor shown touches this range.
	''' </summary>
	Friend Shared Function TextAt17794Len14() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 17794, 14)
	End Function

	Friend Shared Function TextAt17656Len18() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 17656, 18)
	End Function

	Friend Shared Function TextAt17530Len14() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 17530, 14)
	End Function

	Friend Shared Function TextAt12816Len2() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 12816, 2)
	End Function

	''' <summary>
	''' Bytes 17354 through 17369. TextAt17374Len6 begins 4 bytes after this range ends.
	''' </summary>
	Friend Shared Function TextAt17354Len16() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 17354, 16)
	End Function

	Friend Shared Function TextAt17192Len18() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 17192, 18)
	End Function

	Friend Shared Function TextAt17078Len14() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 17078, 14)
	End Function

	Friend Shared Function TextAt16644Len14() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 16644, 14)
	End Function

	''' <summary>
	''' Bytes 16374 through 16387 end just before TextAt16388Len32 begins.
	''' </summary>
	Friend Shared Function TextAt16374Len14() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 16374, 14)
	End Function

	''' <summary>
	''' Bytes 11446 through 11463 are the first of three adjacent ranges that run on through
	''' TextAt11464Len10 and TextAt11474Len18.
	''' </summary>
	Friend Shared Function TextAt11446Len18() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 11446, 18)
	End Function

	Friend Shared Function TextAt18522Len16() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 18522, 16)
	End Function

	''' <summary>
	''' Bytes 15886 through 15891 sit between TextAt15842Len30, which ends at 15871, and
	''' TextAt15892Len38, which starts at the next byte.
	''' </summary>
	Friend Shared Function TextAt15886Len6() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 15886, 6)
	End Function

	Friend Shared Function TextAt8044Len14() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 8044, 14)
	End Function

	Friend Shared Function TextAt15664Len14() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 15664, 14)
	End Function

	Friend Shared Function TextAt7836Len14() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 7836, 14)
	End Function

	''' <summary>
	''' The first 8 bytes of TextAt7156Len22's range.
	''' </summary>
	Friend Shared Function TextAt7156Len8() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 7156, 8)
	End Function

	Friend Shared Function TextAt15440Len16() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 15440, 16)
	End Function

	Friend Shared Function TextAt15266Len10() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 15266, 10)
	End Function

	Friend Shared Function TextAt15000Len14() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 15000, 14)
	End Function

	''' <summary>
	''' Bytes 14914 through 14957, so TextAt14958Len18 begins immediately after it. TextAt14884Len24
	''' ends at 14907, which leaves bytes 14908 to 14913 outside these three ranges.
	''' </summary>
	Friend Shared Function TextAt14914Len44() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 14914, 44)
	End Function

	Friend Shared Function TextAt14460Len18() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 14460, 18)
	End Function

	Friend Shared Function TextAt19862Len24() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 19862, 24)
	End Function

	''' <summary>
	''' Bytes 14312 through 14319 come immediately before TextAt14320Len26.
	''' </summary>
	Friend Shared Function TextAt14312Len8() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 14312, 8)
	End Function

	Friend Shared Function TextAt10886Len24() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 10886, 24)
	End Function

	''' <summary>
	''' Bytes 14654 through 14663 are not what this reads; it reads 18654 through 18663, ending
	''' right before TextAt18664Len38, which in turn ends at 18701 just before TextAt18702Len24.
	''' </summary>
	Friend Shared Function TextAt18654Len10() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 18654, 10)
	End Function

	''' <summary>
	''' Bytes 14220 through 14235. TextAt14236Len10 starts on the next byte.
	''' </summary>
	Friend Shared Function TextAt14220Len16() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 14220, 16)
	End Function

	Friend Shared Function TextAt7422Len12() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 7422, 12)
	End Function

	''' <summary>
	''' Bytes 13850 through 13863 end right before TextAt13864Len18.
	''' </summary>
	Friend Shared Function TextAt13850Len14() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 13850, 14)
	End Function

	Friend Shared Function TextAt7616Len14() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 7616, 14)
	End Function

	Friend Shared Function TextAt13686Len16() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 13686, 16)
	End Function

	Friend Shared Function TextAt6780Len10() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 6780, 10)
	End Function

	Friend Shared Function TextAt6310Len8() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 6310, 8)
	End Function

	Friend Shared Function TextAt13484Len6() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 13484, 6)
	End Function

	''' <summary>
	''' Bytes 4260 through 4265 end one byte before TextAt4266Len32 starts.
	''' </summary>
	Friend Shared Function TextAt4260Len6() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 4260, 6)
	End Function

	''' <summary>
	''' Bytes 6118 through 6125 contain TextAt6122Len4, which TextAt6122Len2 and TextAt6124Len2
	''' split exactly in two, so four accessors read parts of the same 8 bytes.
	''' </summary>
	Friend Shared Function TextAt6118Len8() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 6118, 8)
	End Function

	Friend Shared Function TextAt6496Len8() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 6496, 8)
	End Function

	Friend Shared Function TextAt3732Len18() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 3732, 18)
	End Function

	Friend Shared Function TextAt19488Len18() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 19488, 18)
	End Function

	Friend Shared Function TextAt6760Len12() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 6760, 12)
	End Function

	''' <summary>
	''' The first 8 of the 22 bytes that TextAt7388Len22 reads.
	''' </summary>
	Friend Shared Function TextAt7388Len8() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 7388, 8)
	End Function

	Friend Shared Function TextAt5590Len12() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 5590, 12)
	End Function

	''' <summary>
	''' The first 8 bytes of TextAt7630Len22's range.
	''' </summary>
	Friend Shared Function TextAt7630Len8() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 7630, 8)
	End Function

	''' <summary>
	''' Bytes 11964 through 11977. TextAt11978Len34 begins at the next byte.
	''' </summary>
	Friend Shared Function TextAt11964Len14() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 11964, 14)
	End Function

	Friend Shared Function TextAt2572Len44() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 2572, 44)
	End Function

	Friend Shared Function TextAt1722Len32() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 1722, 32)
	End Function

	''' <summary>
	''' Bytes 1316 through 1347. TextAt1326Len22 reads the tail from 1326 and ends on the same byte,
	''' since 1326 + 22 = 1316 + 32 = 1348.
	''' </summary>
	Friend Shared Function TextAt1316Len32() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 1316, 32)
	End Function

	Friend Shared Function TextAt9994Len38() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 9994, 38)
	End Function

	Friend Shared Function TextAt1326Len22() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 1326, 22)
	End Function

	''' <summary>
	''' Bytes 4106 through 4133. TextAt4134Len6 continues from 4134.
	''' </summary>
	Friend Shared Function TextAt4106Len28() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 4106, 28)
	End Function

	Friend Shared Function TextAt822Len34() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 822, 34)
	End Function

	''' <summary>
	''' Starts right after TextAt5034Len20 (5034 to 5053) and contains every byte of
	''' TextAt5058Len44.
	''' </summary>
	Friend Shared Function TextAt5054Len48() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 5054, 48)
	End Function

	Friend Shared Function TextAt9686Len14() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 9686, 14)
	End Function

	Friend Shared Function TextAt4642Len14() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 4642, 14)
	End Function

	Friend Shared Function TextAt19326Len14() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 19326, 14)
	End Function

	Friend Shared Function TextAt4386Len6() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 4386, 6)
	End Function

	Friend Shared Function TextAt4312Len10() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 4312, 10)
	End Function

	''' <summary>
	''' The largest count in the class, bytes 15930 through 16041. It starts immediately after
	''' TextAt15892Len38, which covers 15892 through 15929.
	''' </summary>
	Friend Shared Function TextAt15930Len112() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 15930, 112)
	End Function

	''' <summary>
	''' Bytes 3238 through 3255. TextAt3256Len20 follows without a gap.
	''' </summary>
	Friend Shared Function TextAt3238Len18() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 3238, 18)
	End Function

	Friend Shared Function TextAt3070Len38() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 3070, 38)
	End Function

	Friend Shared Function TextAt10466Len20() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 10466, 20)
	End Function

	Friend Shared Function TextAt15892Len38() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 15892, 38)
	End Function

	Friend Shared Function TextAt4472Len10() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 4472, 10)
	End Function

	Friend Shared Function TextAt4392Len10() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 4392, 10)
	End Function

	Friend Shared Function TextAt14236Len10() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 14236, 10)
	End Function

	''' <summary>
	''' Bytes 1410 through 1495 contain TextAt1440Len8 (1440 to 1447) and TextAt1466Len30 (1466 to
	''' 1495). The latter shares this range's last byte.
	''' </summary>
	Friend Shared Function TextAt1410Len86() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 1410, 86)
	End Function

	Friend Shared Function TextAt1466Len30() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 1466, 30)
	End Function

	Friend Shared Function TextAt7532Len14() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 7532, 14)
	End Function

	Friend Shared Function TextAt8666Len42() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 8666, 42)
	End Function

	Friend Shared Function TextAt8226Len22() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 8226, 22)
	End Function

	''' <summary>
	''' TextAt7532Len14 reads the first 14 of these 18 bytes, so the two accessors return
	''' different-sized slices from one start.
	''' </summary>
	Friend Shared Function TextAt7532Len18() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 7532, 18)
	End Function

	Friend Shared Function TextAt7362Len16() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 7362, 16)
	End Function

	Friend Shared Function TextAt7144Len12() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 7144, 12)
	End Function

	Friend Shared Function TextAt13300Len24() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 13300, 24)
	End Function

	Friend Shared Function TextAt17964Len16() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 17964, 16)
	End Function

	Friend Shared Function TextAt6434Len12() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 6434, 12)
	End Function

	''' <summary>
	''' Bytes 6434 through 6449 end one byte before TextAt6450Len18. TextAt6434Len12 reads only the
	''' first 12 of them.
	''' </summary>
	Friend Shared Function TextAt6434Len16() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 6434, 16)
	End Function

	Friend Shared Function TextAt1552Len38() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 1552, 38)
	End Function

	Friend Shared Function TextAt1132Len18() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 1132, 18)
	End Function

	Friend Shared Function TextAt18966Len14() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 18966, 14)
	End Function

	''' <summary>
	''' Bytes 11802 through 11825. TextAt11826Len54 starts at the next byte.
	''' </summary>
	Friend Shared Function TextAt11802Len24() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 11802, 24)
	End Function

	Friend Shared Function TextAt19390Len22() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 19390, 22)
	End Function

	Friend Shared Function TextAt11200Len22() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 11200, 22)
	End Function

	Friend Shared Function TextAt10940Len14() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 10940, 14)
	End Function

	Friend Shared Function TextAt9184Len14() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 9184, 14)
	End Function

	Friend Shared Function TextAt11464Len10() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 11464, 10)
	End Function

	Friend Shared Function TextAt10214Len48() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 10214, 48)
	End Function

	Friend Shared Function TextAt6450Len18() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 6450, 18)
	End Function

	Friend Shared Function TextAt9506Len14() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 9506, 14)
	End Function

	Friend Shared Function TextAt6130Len18() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 6130, 18)
	End Function

	Friend Shared Function TextAt3774Len12() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 3774, 12)
	End Function

	Friend Shared Function TextAt9112Len14() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 9112, 14)
	End Function

	''' <summary>
	''' Bytes 4394 through 4401 end on the same byte as TextAt4392Len10, which covers 4392 through
	''' 4401.
	''' </summary>
	Friend Shared Function TextAt4394Len8() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 4394, 8)
	End Function

	Friend Shared Function TextAt15362Len40() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 15362, 40)
	End Function

	Friend Shared Function TextAt17602Len18() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 17602, 18)
	End Function

	Friend Shared Function TextAt7944Len56() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 7944, 56)
	End Function

	''' <summary>
	''' Bytes 3764 through 3785 contain TextAt3774Len12, which ends on the same byte, 3785.
	''' </summary>
	Friend Shared Function TextAt3764Len22() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 3764, 22)
	End Function

	Friend Shared Function TextAt14884Len24() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 14884, 24)
	End Function

	Friend Shared Function TextAt16388Len32() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 16388, 32)
	End Function

	Friend Shared Function TextAt11632Len4() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 11632, 4)
	End Function

	Friend Shared Function TextAt6722Len2() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 6722, 2)
	End Function

	''' <summary>
	''' Bytes 18216 through 18231. TextAt18232Len26 begins at the next byte.
	''' </summary>
	Friend Shared Function TextAt18216Len16() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 18216, 16)
	End Function

	Friend Shared Function TextAt19350Len14() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 19350, 14)
	End Function

	Friend Shared Function TextAt19174Len16() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 19174, 16)
	End Function

	Friend Shared Function TextAt16930Len10() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 16930, 10)
	End Function

	Friend Shared Function TextAt18314Len12() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 18314, 12)
	End Function

	''' <summary>
	''' Bytes 16920 through 16941 enclose TextAt16930Len10, which covers 16930 through 16939.
	''' </summary>
	Friend Shared Function TextAt16920Len22() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 16920, 22)
	End Function

	''' <summary>
	''' Bytes 4302 through 4311. TextAt4312Len10 continues from 4312.
	''' </summary>
	Friend Shared Function TextAt4302Len10() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 4302, 10)
	End Function

	Friend Shared Function TextAt4460Len6() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 4460, 6)
	End Function

	Friend Shared Function TextAt14638Len10() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 14638, 10)
	End Function

	''' <summary>
	''' Lies inside TextAt1410Len86's range, 30 bytes after that range starts.
	''' </summary>
	Friend Shared Function TextAt1440Len8() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 1440, 8)
	End Function

	Friend Shared Function TextAt600Len4() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 600, 4)
	End Function

	Friend Shared Function TextAt9484Len12() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 9484, 12)
	End Function

	''' <summary>
	''' Bytes 2472 through 2475 end right before TextAt2476Len14 starts.
	''' </summary>
	Friend Shared Function TextAt2472Len4() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 2472, 4)
	End Function

	Friend Shared Function TextAt4444Len16() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 4444, 16)
	End Function

	Friend Shared Function TextAt4606Len8() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 4606, 8)
	End Function

	Friend Shared Function TextAt8120Len16() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 8120, 16)
	End Function

	''' <summary>
	''' Bytes 7850 through 7895 begin right after TextAt7836Len14 (7836 to 7849).
	''' </summary>
	Friend Shared Function TextAt7850Len46() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 7850, 46)
	End Function

	Friend Shared Function TextAt18624Len24() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 18624, 24)
	End Function

	Friend Shared Function TextAt7064Len48() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 7064, 48)
	End Function

	Friend Shared Function TextAt6730Len12() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 6730, 12)
	End Function

	Friend Shared Function TextAt6524Len46() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 6524, 46)
	End Function

	Friend Shared Function TextAt19150Len24() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 19150, 24)
	End Function

	Friend Shared Function TextAt5602Len40() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 5602, 40)
	End Function

	Friend Shared Function TextAt804Len16() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 804, 16)
	End Function

	Friend Shared Function TextAt5140Len44() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 5140, 44)
	End Function

	Friend Shared Function TextAt4808Len20() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 4808, 20)
	End Function

	''' <summary>
	''' Bytes 5034 through 5053. TextAt5054Len48 picks up at the next byte.
	''' </summary>
	Friend Shared Function TextAt5034Len20() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 5034, 20)
	End Function

	Friend Shared Function TextAt13864Len18() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 13864, 18)
	End Function

	''' <summary>
	''' Bytes 5132 through 5139 end just before TextAt5140Len44 starts.
	''' </summary>
	Friend Shared Function TextAt14320Len26() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 14320, 26)
	End Function

	Friend Shared Function TextAt5378Len12() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 5378, 12)
	End Function

	Friend Shared Function TextAt14494Len20() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 14494, 20)
	End Function

	''' <summary>
	''' Bytes 17600 through 17625 enclose TextAt17602Len18 (17602 to 17619). TextAt17592Len8 ends at
	''' 17599, just before this range.
	''' </summary>
	Friend Shared Function TextAt17600Len26() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 17600, 26)
	End Function

	Friend Shared Function TextAt11396Len20() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 11396, 20)
	End Function

	Friend Shared Function TextAt18108Len22() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 18108, 22)
	End Function

	''' <summary>
	''' Bytes 614 and 615. TextAt616Len2 takes the next two.
	''' </summary>
	Friend Shared Function TextAt614Len2() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 614, 2)
	End Function

	Friend Shared Function TextAt218Len10() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 218, 10)
	End Function

	Friend Shared Function TextAt9462Len8() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 9462, 8)
	End Function

	Friend Shared Function TextAt2646Len2() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 2646, 2)
	End Function

	Friend Shared Function TextAt18908Len16() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 18908, 16)
	End Function

	Friend Shared Function TextAt11826Len54() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 11826, 54)
	End Function

	''' <summary>
	''' Bytes 14992 through 14999. TextAt15000Len14 starts on the following byte.
	''' </summary>
	Friend Shared Function TextAt14992Len8() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 14992, 8)
	End Function

	Friend Shared Function TextAt17558Len10() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 17558, 10)
	End Function

	''' <summary>
	''' Bytes 11094 through 11111. TextAt11112Len10 continues from 11112.
	''' </summary>
	Friend Shared Function TextAt11094Len18() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 11094, 18)
	End Function

	Friend Shared Function TextAt11892Len12() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 11892, 12)
	End Function

	Friend Shared Function TextAt9950Len8() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 9950, 8)
	End Function

	Friend Shared Function TextAt16842Len24() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 16842, 24)
	End Function

	Friend Shared Function TextAt10276Len10() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 10276, 10)
	End Function

	Friend Shared Function TextAt9568Len4() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 9568, 4)
	End Function

	Friend Shared Function TextAt16348Len8() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 16348, 8)
	End Function

	Friend Shared Function TextAt460Len6() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 460, 6)
	End Function

	Friend Shared Function TextAt16238Len6() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 16238, 6)
	End Function

	Friend Shared Function TextAt16120Len8() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 16120, 8)
	End Function

	Friend Shared Function TextAt15842Len30() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 15842, 30)
	End Function

	Friend Shared Function TextAt13044Len4() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 13044, 4)
	End Function

	Friend Shared Function TextAt10052Len4() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 10052, 4)
	End Function

	''' <summary>
	''' Bytes 6122 through 6125 are the last half of TextAt6118Len8's range and are exactly the
	''' union of TextAt6122Len2 and TextAt6124Len2.
	''' </summary>
	Friend Shared Function TextAt6122Len4() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 6122, 4)
	End Function

	''' <summary>
	''' The first 2 bytes of TextAt6122Len4's range.
	''' </summary>
	Friend Shared Function TextAt6122Len2() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 6122, 2)
	End Function

	''' <summary>
	''' The last 2 bytes of both TextAt6122Len4 and TextAt6118Len8, byte 6125 being their shared
	''' end.
	''' </summary>
	Friend Shared Function TextAt6124Len2() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 6124, 2)
	End Function

	Friend Shared Function TextAt3822Len6() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 3822, 6)
	End Function

	''' <summary>
	''' TextAt10052Len4 reads the first half of these same 8 bytes.
	''' </summary>
	Friend Shared Function TextAt10052Len8() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 10052, 8)
	End Function

	Friend Shared Function TextAt3834Len2() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 3834, 2)
	End Function

	Friend Shared Function TextAt466Len2() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 466, 2)
	End Function

	''' <summary>
	''' The first 4 of the 8 bytes TextAt4148Len8 reads.
	''' </summary>
	Friend Shared Function TextAt4148Len4() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 4148, 4)
	End Function

	Friend Shared Function TextAt9546Len4() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 9546, 4)
	End Function

	''' <summary>
	''' Bytes 15658 through 15663 end one byte before TextAt15664Len14 starts.
	''' </summary>
	Friend Shared Function TextAt15658Len6() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 15658, 6)
	End Function

	Friend Shared Function TextAt14558Len4() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 14558, 4)
	End Function

	''' <summary>
	''' Bytes 9838 through 9845. TextAt9846Len60 begins at the next byte.
	''' </summary>
	Friend Shared Function TextAt9838Len8() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 9838, 8)
	End Function

	Friend Shared Function TextAt17592Len8() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 17592, 8)
	End Function

	Friend Shared Function TextAt14258Len10() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 14258, 10)
	End Function

	Friend Shared Function TextAt14180Len8() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 14180, 8)
	End Function

	''' <summary>
	''' Bytes 4134 through 4139 follow TextAt4106Len28, which ends at 4133.
	''' </summary>
	Friend Shared Function TextAt4134Len6() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 4134, 6)
	End Function

	Friend Shared Function TextAt18504Len6() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 18504, 6)
	End Function

	''' <summary>
	''' Bytes 422 and 423 lie inside TextAt394Len96, 28 bytes from its start.
	''' </summary>
	Friend Shared Function TextAt422Len2() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 422, 2)
	End Function

	''' <summary>
	''' Bytes 616 and 617 follow straight after TextAt614Len2, so the pair decodes one 4-byte run in
	''' two separate calls.
	''' </summary>
	Friend Shared Function TextAt616Len2() As Object
		Return CType(_textEncoding, System.Text.Encoding).GetString(CType(_encodedData, Byte()), 616, 2)
	End Function
End Class
