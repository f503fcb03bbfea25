''' <summary>
''' Stateless set of text converters. Every method returns a new string and leaves its argument as
''' it was, and empty or Nothing input gives "".
''' </summary>
Public Class TxtChangeClass

    '半角→全角
    Public Function StrChWide(ByVal Str As String) As String
        Select Case Str
            ' In Visual Basic a Nothing string compares equal to "". A Nothing argument therefore
            ' also takes this branch and gets "" back instead of reaching StrConv.
            Case ""
                Return ""
            Case Else
                ' Wide widens every half-width character it can: ASCII letters, digits, symbols,
                ' the space and half-width katakana. For example "ｶﾞ1" gives "ガ１". StrChWideA
                ' limits this to letters and digits, and StrChWideK to the listed kana.
                Return StrConv(Str, VbStrConv.Wide) '文字列から生成
        End Select
    End Function

    '全角→半角
    Public Function StrChNarrow(ByVal Str As String) As String
        Select Case Str
            ' Nothing compares equal to "" here as well, so it returns "".
            Case ""
                Return ""
            Case Else
                ' Narrow likewise converts every full-width character it can, including katakana
                ' and the ideographic space. Use StrChNarrowA or StrChNarrowK for a narrower
                ' scope.
                Return StrConv(Str, VbStrConv.Narrow) '文字列から生成
        End Select
    End Function

    'カタカナ→ひらがな
    Public Function StrChKtoH(ByVal Str As String) As String
        ' Characters that are not katakana pass through unchanged. For example "カタカナ123" gives
        ' "かたかな123", and hiragana input comes back as it was.
        Select Case Str
            ' Nothing compares equal to "" here as well, so it returns "".
            Case ""
                Return ""
            Case Else
                ' StrConv is called without a LocaleID, so the result follows the current culture;
                ' the same holds for every StrConv call in this class.
                Return StrConv(Str, VbStrConv.Hiragana) '文字列から生成
        End Select
    End Function

    'ひらがな→カタカナ
    Public Function StrChHtoK(ByVal Str As String) As String
        ' This is the reverse of StrChKtoH. For example "ひらがな" gives "ヒラガナ", and running StrChKtoH
        ' on that result gives "ひらがな" again.
        Select Case Str
            ' Nothing compares equal to "" here as well, so it returns "".
            Case ""
                Return ""
            Case Else
                Return StrConv(Str, VbStrConv.Katakana) '文字列から生成
        End Select
    End Function

    '英数半角→英数全角
    Public Function StrChWideA(ByVal Str As String) As String
        Select Case Str
            ' Nothing compares equal to "" here as well, so it returns "".
            Case ""
                Return ""
            Case Else
                ' rtnStr starts as the argument. Each Replace below returns a new string that is
                ' assigned back to rtnStr, so Str itself is never changed.
                Dim rtnStr As String

                rtnStr = Str
                ' Replace compares in binary mode by default, so lower and upper case each need
                ' their own row. Each row is a full pass over the string, 62 passes in all. A
                ' replacement is always full-width and never matches a later search string, so row
                ' order has no effect. For example, "Ab9" gives "Ａｂ９". Symbols, spaces and kana
                ' are left alone, unlike StrChWide.
                rtnStr = Replace(rtnStr, "a", "ａ")
                rtnStr = Replace(rtnStr, "b", "ｂ")
                rtnStr = Replace(rtnStr, "c", "ｃ")
                rtnStr = Replace(rtnStr, "d", "ｄ")
                rtnStr = Replace(rtnStr, "e", "ｅ")
                rtnStr = Replace(rtnStr, "f", "ｆ")
                rtnStr = Replace(rtnStr, "g", "ｇ")
                rtnStr = Replace(rtnStr, "h", "ｈ")
                rtnStr = Replace(rtnStr, "i", "ｉ")
                rtnStr = Replace(rtnStr, "j", "ｊ")
                rtnStr = Replace(rtnStr, "k", "ｋ")
                rtnStr = Replace(rtnStr, "l", "ｌ")
                ' The n row comes before the m row here. Each search string is a different single
                ' ASCII character, so swapping these rows would give the same result.
                rtnStr = Replace(rtnStr, "n", "ｎ")
                rtnStr = Replace(rtnStr, "m", "ｍ")
                rtnStr = Replace(rtnStr, "o", "ｏ")
                rtnStr = Replace(rtnStr, "p", "ｐ")
                rtnStr = Replace(rtnStr, "q", "ｑ")
                rtnStr = Replace(rtnStr, "r", "ｒ")
                rtnStr = Replace(rtnStr, "s", "ｓ")
                rtnStr = Replace(rtnStr, "t", "ｔ")
                rtnStr = Replace(rtnStr, "u", "ｕ")
                rtnStr = Replace(rtnStr, "v", "ｖ")
                rtnStr = Replace(rtnStr, "w", "ｗ")
                rtnStr = Replace(rtnStr, "x", "ｘ")
                rtnStr = Replace(rtnStr, "y", "ｙ")
                rtnStr = Replace(rtnStr, "z", "ｚ")
                ' The upper-case rows run after all the lower-case ones. Because Replace compares
                ' in binary mode, the earlier "a" row left every "A" in place for this row to
                ' find.
                rtnStr = Replace(rtnStr, "A", "Ａ")
                rtnStr = Replace(rtnStr, "B", "Ｂ")
                rtnStr = Replace(rtnStr, "C", "Ｃ")
                rtnStr = Replace(rtnStr, "D", "Ｄ")
                rtnStr = Replace(rtnStr, "E", "Ｅ")
                rtnStr = Replace(rtnStr, "F", "Ｆ")
                rtnStr = Replace(rtnStr, "G", "Ｇ")
                rtnStr = Replace(rtnStr, "H", "Ｈ")
                rtnStr = Replace(rtnStr, "I", "Ｉ")
                rtnStr = Replace(rtnStr, "J", "Ｊ")
                rtnStr = Replace(rtnStr, "K", "Ｋ")
                rtnStr = Replace(rtnStr, "L", "Ｌ")
                rtnStr = Replace(rtnStr, "N", "Ｎ")
                rtnStr = Replace(rtnStr, "M", "Ｍ")
                rtnStr = Replace(rtnStr, "O", "Ｏ")
                rtnStr = Replace(rtnStr, "P", "Ｐ")
                rtnStr = Replace(rtnStr, "Q", "Ｑ")
                rtnStr = Replace(rtnStr, "R", "Ｒ")
                rtnStr = Replace(rtnStr, "S", "Ｓ")
                rtnStr = Replace(rtnStr, "T", "Ｔ")
                rtnStr = Replace(rtnStr, "U", "Ｕ")
                rtnStr = Replace(rtnStr, "V", "Ｖ")
                rtnStr = Replace(rtnStr, "W", "Ｗ")
                rtnStr = Replace(rtnStr, "X", "Ｘ")
                rtnStr = Replace(rtnStr, "Y", "Ｙ")
                rtnStr = Replace(rtnStr, "Z", "Ｚ")
                ' Digits are handled last. For example "No.42" gives "Ｎｏ.４２": the period is not in
                ' any row, so it stays half-width.
                rtnStr = Replace(rtnStr, "0", "０")
                rtnStr = Replace(rtnStr, "1", "１")
                rtnStr = Replace(rtnStr, "2", "２")
                rtnStr = Replace(rtnStr, "3", "３")
                rtnStr = Replace(rtnStr, "4", "４")
                rtnStr = Replace(rtnStr, "5", "５")
                rtnStr = Replace(rtnStr, "6", "６")
                rtnStr = Replace(rtnStr, "7", "７")
                rtnStr = Replace(rtnStr, "8", "８")
                rtnStr = Replace(rtnStr, "9", "９")
                ' A string with no ASCII letter or digit passes all 62 rows without a match and
                ' comes back equal to its input. For example "-_ " and "カナ" are both returned
                ' unchanged.
                Return rtnStr
        End Select
    End Function

    '英数全角→英数半角
    Public Function StrChNarrowA(ByVal Str As String) As String
        ' A Nothing argument compares equal to "" here as well, so it returns "" without reaching
        ' Replace.
        Select Case Str
            Case ""
                Return ""
            Case Else
                Dim rtnStr As String

                ' As in StrChWideA, rtnStr is rebound after each pass, and the caller's string
                ' keeps its full-width form.
                rtnStr = Str
                ' Mirror of StrChWideA. Every replacement is plain ASCII and never matches a later
                ' full-width search string, so order has no effect. For example, "Ａｂ９" gives
                ' "Ab9". Full-width symbols, the ideographic space and kana stay as they are.
                rtnStr = Replace(rtnStr, "ａ", "a")
                rtnStr = Replace(rtnStr, "ｂ", "b")
                rtnStr = Replace(rtnStr, "ｃ", "c")
                rtnStr = Replace(rtnStr, "ｄ", "d")
                rtnStr = Replace(rtnStr, "ｅ", "e")
                rtnStr = Replace(rtnStr, "ｆ", "f")
                rtnStr = Replace(rtnStr, "ｇ", "g")
                rtnStr = Replace(rtnStr, "ｈ", "h")
                rtnStr = Replace(rtnStr, "ｉ", "i")
                rtnStr = Replace(rtnStr, "ｊ", "j")
                rtnStr = Replace(rtnStr, "ｋ", "k")
                rtnStr = Replace(rtnStr, "ｌ", "l")
                ' The ｎ row comes before the ｍ row. Each search string is a different single
                ' full-width character, so this order changes nothing.
                rtnStr = Replace(rtnStr, "ｎ", "n")
                rtnStr = Replace(rtnStr, "ｍ", "m")
                rtnStr = Replace(rtnStr, "ｏ", "o")
                rtnStr = Replace(rtnStr, "ｐ", "p")
                rtnStr = Replace(rtnStr, "ｑ", "q")
                rtnStr = Replace(rtnStr, "ｒ", "r")
                rtnStr = Replace(rtnStr, "ｓ", "s")
                rtnStr = Replace(rtnStr, "ｔ", "t")
                rtnStr = Replace(rtnStr, "ｕ", "u")
                rtnStr = Replace(rtnStr, "ｖ", "v")
                rtnStr = Replace(rtnStr, "ｗ", "w")
                rtnStr = Replace(rtnStr, "ｘ", "x")
                rtnStr = Replace(rtnStr, "ｙ", "y")
                rtnStr = Replace(rtnStr, "ｚ", "z")
                rtnStr = Replace(rtnStr, "Ａ", "A")
                rtnStr = Replace(rtnStr, "Ｂ", "B")
                rtnStr = Replace(rtnStr, "Ｃ", "C")
                rtnStr = Replace(rtnStr, "Ｄ", "D")
                rtnStr = Replace(rtnStr, "Ｅ", "E")
                rtnStr = Replace(rtnStr, "Ｆ", "F")
                rtnStr = Replace(rtnStr, "Ｇ", "G")
                rtnStr = Replace(rtnStr, "Ｈ", "H")
                rtnStr = Replace(rtnStr, "Ｉ", "I")
                rtnStr = Replace(rtnStr, "Ｊ", "J")
                rtnStr = Replace(rtnStr, "Ｋ", "K")
                rtnStr = Replace(rtnStr, "Ｌ", "L")
                rtnStr = Replace(rtnStr, "Ｍ", "M")
                rtnStr = Replace(rtnStr, "Ｎ", "N")
                rtnStr = Replace(rtnStr, "Ｏ", "O")
                rtnStr = Replace(rtnStr, "Ｐ", "P")
                rtnStr = Replace(rtnStr, "Ｑ", "Q")
                rtnStr = Replace(rtnStr, "Ｒ", "R")
                rtnStr = Replace(rtnStr, "Ｓ", "S")
                rtnStr = Replace(rtnStr, "Ｔ", "T")
                rtnStr = Replace(rtnStr, "Ｕ", "U")
                rtnStr = Replace(rtnStr, "Ｖ", "V")
                rtnStr = Replace(rtnStr, "Ｗ", "W")
                rtnStr = Replace(rtnStr, "Ｘ", "X")
                rtnStr = Replace(rtnStr, "Ｙ", "Y")
                rtnStr = Replace(rtnStr, "Ｚ", "Z")
                ' Full-width digits are narrowed last. For example "Ｎｏ．４２" gives "No．42": the
                ' full-width period is not in any row, so it keeps its width.
                rtnStr = Replace(rtnStr, "０", "0")
                rtnStr = Replace(rtnStr, "１", "1")
                rtnStr = Replace(rtnStr, "２", "2")
                rtnStr = Replace(rtnStr, "３", "3")
                rtnStr = Replace(rtnStr, "４", "4")
                rtnStr = Replace(rtnStr, "５", "5")
                rtnStr = Replace(rtnStr, "６", "6")
                rtnStr = Replace(rtnStr, "７", "7")
                rtnStr = Replace(rtnStr, "８", "8")
                rtnStr = Replace(rtnStr, "９", "9")
                ' Each character in the result is narrowed only if it matched one of the 62 rows.
                ' For example "ａ－１" gives "a－1", and the full-width hyphen between the two is
                ' unchanged.
                Return rtnStr
        End Select
    End Function

    'カタカナ半角→全角
    Public Function StrChWideK(ByVal Str As String) As String
        ' A Nothing argument compares equal to "" here too, so it returns "" before any Replace
        ' runs.
        Select Case Str
            Case ""
                Return ""
            Case Else
                Dim rtnStr As String
                ' Each row derives both its search string and its replacement from one literal
                ' through StrConv Wide. Each half-width pair therefore becomes the single combined
                ' full-width kana that StrConv produces for it.
                rtnStr = Str


                ' Two-character voiced and semi-voiced sequences must be replaced before their
                ' bare base kana. If ｶ were widened first, ｶﾞ would become カ followed by a lone ﾞ,
                ' and this pair would never match.
                rtnStr = Replace(rtnStr, "ｶﾞ", StrConv("ｶﾞ", VbStrConv.Wide))
                rtnStr = Replace(rtnStr, "ｷﾞ", StrConv("ｷﾞ", VbStrConv.Wide))
                rtnStr = Replace(rtnStr, "ｸﾞ", StrConv("ｸﾞ", VbStrConv.Wide))
                rtnStr = Replace(rtnStr, "ｹﾞ", StrConv("ｹﾞ", VbStrConv.Wide))
                rtnStr = Replace(rtnStr, "ｺﾞ", StrConv("ｺﾞ", VbStrConv.Wide))
                rtnStr = Replace(rtnStr, "ｻﾞ", StrConv("ｻﾞ", VbStrConv.Wide))
                rtnStr = Replace(rtnStr, "ｼﾞ", StrConv("ｼﾞ", VbStrConv.Wide))
                rtnStr = Replace(rtnStr, "ｽﾞ", StrConv("ｽﾞ", VbStrConv.Wide))
                rtnStr = Replace(rtnStr, "ｾﾞ", StrConv("ｾﾞ", VbStrConv.Wide))
                rtnStr = Replace(rtnStr, "ｿﾞ", StrConv("ｿﾞ", VbStrConv.Wide))
                rtnStr = Replace(rtnStr, "ﾀﾞ", StrConv("ﾀﾞ", VbStrConv.Wide))
                rtnStr = Replace(rtnStr, "ﾁﾞ", StrConv("ﾁﾞ", VbStrConv.Wide))
                rtnStr = Replace(rtnStr, "ﾂﾞ", StrConv("ﾂﾞ", VbStrConv.Wide))
                rtnStr = Replace(rtnStr, "ﾃﾞ", StrConv("ﾃﾞ", VbStrConv.Wide))
                rtnStr = Replace(rtnStr, "ﾄﾞ", StrConv("ﾄﾞ", VbStrConv.Wide))
                rtnStr = Replace(rtnStr, "ﾊﾞ", StrConv("ﾊﾞ", VbStrConv.Wide))
                ' Semi-voiced ﾟ pairs are listed only for the ﾊ-row bases, and they share this
                ' first block with the voiced pairs. For example "ﾊﾟﾝ" gives "パン": ﾊﾟ is matched
                ' here, and ﾝ is matched later.
                rtnStr = Replace(rtnStr, "ﾊﾟ", StrConv("ﾊﾟ", VbStrConv.Wide))
                rtnStr = Replace(rtnStr, "ﾋﾟ", StrConv("ﾋﾟ", VbStrConv.Wide))
                ' Within this block the order of rows has no effect. Each pair has a distinct base
                ' and mark, and each replacement is a full-width character that no later search
                ' string contains.
                rtnStr = Replace(rtnStr, "ﾋﾞ", StrConv("ﾋﾞ", VbStrConv.Wide))
                rtnStr = Replace(rtnStr, "ﾌﾟ", StrConv("ﾌﾟ", VbStrConv.Wide))
                rtnStr = Replace(rtnStr, "ﾌﾞ", StrConv("ﾌﾞ", VbStrConv.Wide))
                rtnStr = Replace(rtnStr, "ﾍﾞ", StrConv("ﾍﾞ", VbStrConv.Wide))
                rtnStr = Replace(rtnStr, "ﾍﾟ", StrConv("ﾍﾟ", VbStrConv.Wide))
                rtnStr = Replace(rtnStr, "ﾎﾟ", StrConv("ﾎﾟ", VbStrConv.Wide))
                rtnStr = Replace(rtnStr, "ﾎﾞ", StrConv("ﾎﾞ", VbStrConv.Wide))
                ' Bare kana run only after every voiced pair is done. Anything not listed here
                ' stays half-width: a ﾞ or ﾟ without a listed base before it, small kana such as
                ' ｯ, and the long mark ｰ. For example, "ｶﾞｽ" gives "ガス" and "ｯ" stays "ｯ".
                rtnStr = Replace(rtnStr, "ｱ", StrConv("ｱ", VbStrConv.Wide))
                rtnStr = Replace(rtnStr, "ｲ", StrConv("ｲ", VbStrConv.Wide))
                rtnStr = Replace(rtnStr, "ｳ", StrConv("ｳ", VbStrConv.Wide))
                rtnStr = Replace(rtnStr, "ｴ", StrConv("ｴ", VbStrConv.Wide))
                rtnStr = Replace(rtnStr, "ｵ", StrConv("ｵ", VbStrConv.Wide))
                ' By this row every ｶﾞ has already become one full-width character. Any ｶ still
                ' present is bare, or is followed by a mark that no pair consumed, so widening it
                ' cannot break a voiced sequence.
                rtnStr = Replace(rtnStr, "ｶ", StrConv("ｶ", VbStrConv.Wide))
                rtnStr = Replace(rtnStr, "ｷ", StrConv("ｷ", VbStrConv.Wide))
                rtnStr = Replace(rtnStr, "ｸ", StrConv("ｸ", VbStrConv.Wide))
                rtnStr = Replace(rtnStr, "ｹ", StrConv("ｹ", VbStrConv.Wide))
                rtnStr = Replace(rtnStr, "ｺ", StrConv("ｺ", VbStrConv.Wide))
                rtnStr = Replace(rtnStr, "ｻ", StrConv("ｻ", VbStrConv.Wide))
                rtnStr = Replace(rtnStr, "ｼ", StrConv("ｼ", VbStrConv.Wide))
                rtnStr = Replace(rtnStr, "ｽ", StrConv("ｽ", VbStrConv.Wide))
                rtnStr = Replace(rtnStr, "ｾ", StrConv("ｾ", VbStrConv.Wide))
                rtnStr = Replace(rtnStr, "ｿ", StrConv("ｿ", VbStrConv.Wide))
                rtnStr = Replace(rtnStr, "ﾀ", StrConv("ﾀ", VbStrConv.Wide))
                rtnStr = Replace(rtnStr, "ﾁ", StrConv("ﾁ", VbStrConv.Wide))
                rtnStr = Replace(rtnStr, "ﾂ", StrConv("ﾂ", VbStrConv.Wide))
                rtnStr = Replace(rtnStr, "ﾃ", StrConv("ﾃ", VbStrConv.Wide))
                rtnStr = Replace(rtnStr, "ﾄ", StrConv("ﾄ", VbStrConv.Wide))
                rtnStr = Replace(rtnStr, "ﾅ", StrConv("ﾅ", VbStrConv.Wide))
                rtnStr = Replace(rtnStr, "ﾆ", StrConv("ﾆ", VbStrConv.Wide))
                rtnStr = Replace(rtnStr, "ﾇ", StrConv("ﾇ", VbStrConv.Wide))
                rtnStr = Replace(rtnStr, "ﾈ", StrConv("ﾈ", VbStrConv.Wide))
                rtnStr = Replace(rtnStr, "ﾉ", StrConv("ﾉ", VbStrConv.Wide))
                rtnStr = Replace(rtnStr, "ﾊ", StrConv("ﾊ", VbStrConv.Wide))
                rtnStr = Replace(rtnStr, "ﾋ", StrConv("ﾋ", VbStrConv.Wide))
                rtnStr = Replace(rtnStr, "ﾌ", StrConv("ﾌ", VbStrConv.Wide))
                rtnStr = Replace(rtnStr, "ﾍ", StrConv("ﾍ", VbStrConv.Wide))
                rtnStr = Replace(rtnStr, "ﾎ", StrConv("ﾎ", VbStrConv.Wide))
                rtnStr = Replace(rtnStr, "ﾏ", StrConv("ﾏ", VbStrConv.Wide))
                rtnStr = Replace(rtnStr, "ﾐ", StrConv("ﾐ", VbStrConv.Wide))
                rtnStr = Replace(rtnStr, "ﾑ", StrConv("ﾑ", VbStrConv.Wide))
                rtnStr = Replace(rtnStr, "ﾒ", StrConv("ﾒ", VbStrConv.Wide))
                rtnStr = Replace(rtnStr, "ﾓ", StrConv("ﾓ", VbStrConv.Wide))
                rtnStr = Replace(rtnStr, "ﾗ", StrConv("ﾗ", VbStrConv.Wide))
                rtnStr = Replace(rtnStr, "ﾘ", StrConv("ﾘ", VbStrConv.Wide))
                rtnStr = Replace(rtnStr, "ﾙ", StrConv("ﾙ", VbStrConv.Wide))
                rtnStr = Replace(rtnStr, "ﾚ", StrConv("ﾚ", VbStrConv.Wide))
                rtnStr = Replace(rtnStr, "ﾛ", StrConv("ﾛ", VbStrConv.Wide))
                ' The ﾔ, ﾕ and ﾖ rows come after the ﾗ row. Each is a different single character
                ' whose replacement is full-width, so this ordering has no effect.
                rtnStr = Replace(rtnStr, "ﾔ", StrConv("ﾔ", VbStrConv.Wide))
                rtnStr = Replace(rtnStr, "ﾕ", StrConv("ﾕ", VbStrConv.Wide))
                rtnStr = Replace(rtnStr, "ﾖ", StrConv("ﾖ", VbStrConv.Wide))
                rtnStr = Replace(rtnStr, "ﾜ", StrConv("ﾜ", VbStrConv.Wide))
                ' ｦ and ﾝ are widened like the other bare kana. Small kana such as ｧ, ｬ and ｯ have
                ' no row, so they keep their half-width form.
                rtnStr = Replace(rtnStr, "ｦ", StrConv("ｦ", VbStrConv.Wide))
                rtnStr = Replace(rtnStr, "ﾝ", StrConv("ﾝ", VbStrConv.Wide))

                ' Latin letters, digits and symbols have no row in this method and are returned as
                ' they came in. For example "ABｶ" gives "ABカ".
                Return rtnStr

        End Select
    End Function

    'カタカナ全角→半角
    Public Function StrChNarrowK(ByVal Str As String) As String
        ' A Nothing argument compares equal to "" here as well, so it returns "".
        Select Case Str
            Case ""
                Return ""
            Case Else
                ' rtnStr is rebound after every Replace below. The argument itself is never
                ' altered.
                Dim rtnStr As String

                ' Only the listed kana are narrowed. Hiragana, small kana such as ッ, the long mark
                ' ー, and Latin letters and digits come back unchanged.
                rtnStr = Str
                ' Each search string here is a single full-width character, so row order has no
                ' effect. A voiced kana narrows to a base plus a separate mark, so the result can
                ' be longer than the input: "ガス" (2 characters) gives "ｶﾞｽ" (3).
                rtnStr = Replace(rtnStr, "ア", StrConv("ア", VbStrConv.Narrow))
                rtnStr = Replace(rtnStr, "イ", StrConv("イ", VbStrConv.Narrow))
                rtnStr = Replace(rtnStr, "ウ", StrConv("ウ", VbStrConv.Narrow))
                rtnStr = Replace(rtnStr, "エ", StrConv("エ", VbStrConv.Narrow))
                rtnStr = Replace(rtnStr, "オ", StrConv("オ", VbStrConv.Narrow))
                rtnStr = Replace(rtnStr, "カ", StrConv("カ", VbStrConv.Narrow))
                ' ガ is a separate code point from カ, so the earlier カ row never touches it. This
                ' row turns each ガ into the two half-width characters that StrConv Narrow produces
                ' for it.
                rtnStr = Replace(rtnStr, "ガ", StrConv("ガ", VbStrConv.Narrow))
                rtnStr = Replace(rtnStr, "キ", StrConv("キ", VbStrConv.Narrow))
                rtnStr = Replace(rtnStr, "ギ", StrConv("ギ", VbStrConv.Narrow))
                rtnStr = Replace(rtnStr, "ク", StrConv("ク", VbStrConv.Narrow))
                rtnStr = Replace(rtnStr, "グ", StrConv("グ", VbStrConv.Narrow))
                rtnStr = Replace(rtnStr, "ケ", StrConv("ケ", VbStrConv.Narrow))
                rtnStr = Replace(rtnStr, "ゲ", StrConv("ゲ", VbStrConv.Narrow))
                rtnStr = Replace(rtnStr, "コ", StrConv("コ", VbStrConv.Narrow))
                rtnStr = Replace(rtnStr, "ゴ", StrConv("ゴ", VbStrConv.Narrow))
                rtnStr = Replace(rtnStr, "サ", StrConv("サ", VbStrConv.Narrow))
                rtnStr = Replace(rtnStr, "ザ", StrConv("ザ", VbStrConv.Narrow))
                rtnStr = Replace(rtnStr, "シ", StrConv("シ", VbStrConv.Narrow))
                rtnStr = Replace(rtnStr, "ジ", StrConv("ジ", VbStrConv.Narrow))
                rtnStr = Replace(rtnStr, "ス", StrConv("ス", VbStrConv.Narrow))
                rtnStr = Replace(rtnStr, "ズ", StrConv("ズ", VbStrConv.Narrow))
                rtnStr = Replace(rtnStr, "セ", StrConv("セ", VbStrConv.Narrow))
                rtnStr = Replace(rtnStr, "ゼ", StrConv("ゼ", VbStrConv.Narrow))
                rtnStr = Replace(rtnStr, "ソ", StrConv("ソ", VbStrConv.Narrow))
                rtnStr = Replace(rtnStr, "ゾ", StrConv("ゾ", VbStrConv.Narrow))
                rtnStr = Replace(rtnStr, "タ", StrConv("タ", VbStrConv.Narrow))
                rtnStr = Replace(rtnStr, "ダ", StrConv("ダ", VbStrConv.Narrow))
                rtnStr = Replace(rtnStr, "チ", StrConv("チ", VbStrConv.Narrow))
                rtnStr = Replace(rtnStr, "ヂ", StrConv("ヂ", VbStrConv.Narrow))
                rtnStr = Replace(rtnStr, "ツ", StrConv("ツ", VbStrConv.Narrow))
                rtnStr = Replace(rtnStr, "ヅ", StrConv("ヅ", VbStrConv.Narrow))
                rtnStr = Replace(rtnStr, "テ", StrConv("テ", VbStrConv.Narrow))
                rtnStr = Replace(rtnStr, "デ", StrConv("デ", VbStrConv.Narrow))
                rtnStr = Replace(rtnStr, "ト", StrConv("ト", VbStrConv.Narrow))
                rtnStr = Replace(rtnStr, "ド", StrConv("ド", VbStrConv.Narrow))
                rtnStr = Replace(rtnStr, "ナ", StrConv("ナ", VbStrConv.Narrow))
                rtnStr = Replace(rtnStr, "ニ", StrConv("ニ", VbStrConv.Narrow))
                rtnStr = Replace(rtnStr, "ヌ", StrConv("ヌ", VbStrConv.Narrow))
                rtnStr = Replace(rtnStr, "ネ", StrConv("ネ", VbStrConv.Narrow))
                rtnStr = Replace(rtnStr, "ノ", StrConv("ノ", VbStrConv.Narrow))
                rtnStr = Replace(rtnStr, "ハ", StrConv("ハ", VbStrConv.Narrow))
                rtnStr = Replace(rtnStr, "バ", StrConv("バ", VbStrConv.Narrow))
                ' Semi-voiced kana narrow the same way. For example "パン" gives "ﾊﾟﾝ", three
                ' characters from two.
                rtnStr = Replace(rtnStr, "パ", StrConv("パ", VbStrConv.Narrow))
                rtnStr = Replace(rtnStr, "ヒ", StrConv("ヒ", VbStrConv.Narrow))
                rtnStr = Replace(rtnStr, "ピ", StrConv("ピ", VbStrConv.Narrow))
                rtnStr = Replace(rtnStr, "ビ", StrConv("ビ", VbStrConv.Narrow))
                rtnStr = Replace(rtnStr, "フ", StrConv("フ", VbStrConv.Narrow))
                rtnStr = Replace(rtnStr, "プ", StrConv("プ", VbStrConv.Narrow))
                rtnStr = Replace(rtnStr, "ブ", StrConv("ブ", VbStrConv.Narrow))
                rtnStr = Replace(rtnStr, "ヘ", StrConv("ヘ", VbStrConv.Narrow))
                rtnStr = Replace(rtnStr, "ベ", StrConv("ベ", VbStrConv.Narrow))
                rtnStr = Replace(rtnStr, "ペ", StrConv("ペ", VbStrConv.Narrow))
                rtnStr = Replace(rtnStr, "ホ", StrConv("ホ", VbStrConv.Narrow))
                rtnStr = Replace(rtnStr, "ポ", StrConv("ポ", VbStrConv.Narrow))
                rtnStr = Replace(rtnStr, "ボ", StrConv("ボ", VbStrConv.Narrow))
                rtnStr = Replace(rtnStr, "マ", StrConv("マ", VbStrConv.Narrow))
                rtnStr = Replace(rtnStr, "ミ", StrConv("ミ", VbStrConv.Narrow))
                rtnStr = Replace(rtnStr, "ム", StrConv("ム", VbStrConv.Narrow))
                rtnStr = Replace(rtnStr, "メ", StrConv("メ", VbStrConv.Narrow))
                rtnStr = Replace(rtnStr, "モ", StrConv("モ", VbStrConv.Narrow))
                rtnStr = Replace(rtnStr, "ラ", StrConv("ラ", VbStrConv.Narrow))
                rtnStr = Replace(rtnStr, "リ", StrConv("リ", VbStrConv.Narrow))
                rtnStr = Replace(rtnStr, "ル", StrConv("ル", VbStrConv.Narrow))
                rtnStr = Replace(rtnStr, "レ", StrConv("レ", VbStrConv.Narrow))
                rtnStr = Replace(rtnStr, "ロ", StrConv("ロ", VbStrConv.Narrow))
                rtnStr = Replace(rtnStr, "ヤ", StrConv("ヤ", VbStrConv.Narrow))
                rtnStr = Replace(rtnStr, "ユ", StrConv("ユ", VbStrConv.Narrow))
                rtnStr = Replace(rtnStr, "ヨ", StrConv("ヨ", VbStrConv.Narrow))
                rtnStr = Replace(rtnStr, "ワ", StrConv("ワ", VbStrConv.Narrow))
                ' ヲ narrows to ｦ, which StrChWideK lists among its bare kana, so a kana narrowed
                ' here can be widened there again.
                rtnStr = Replace(rtnStr, "ヲ", StrConv("ヲ", VbStrConv.Narrow))
                rtnStr = Replace(rtnStr, "ン", StrConv("ン", VbStrConv.Narrow))

                ' For kana listed in both this method and StrChWideK, narrowing and then widening
                ' gives back the input. For example "ガス" gives "ｶﾞｽ", and StrChWideK turns that
                ' back into "ガス".
                Return rtnStr
        End Select
    End Function

End Class
