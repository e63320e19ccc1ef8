''' <summary>
''' Converts a number string into a numeral style chosen by the mojitype sample: half-width digits,
''' full-width digits, kanji with 十 and 百, a digit-by-digit kanji form using ０ for empty tens and
''' units, or the formal 壱弐拾 forms. henkan reads the value with Val, so non-numeric text gives 0,
''' and a negative value gets a leading ノ. suremoji converts the first three characters and, when
''' the text is longer and ends in 1 to 9, appends that digit as a negative, so 1232 becomes 百二十三ノ二.
''' In the 百二十三 style a leading one is omitted, so 115 becomes 百十五.
''' </summary>
Public Class KanjiConverter
    Public Shared Function suremoji(ByVal moji As String, ByVal mojitype As String) As String
        Dim negativePart As String = ""
        Dim mainPart As String
        Dim lastchr As String
        If Len(moji) > 3 Then
            mainPart = henkan(Mid(moji, 1, 3), mojitype)
            lastchr = Right(moji, 1)
            If InStr("123456789", lastchr) = 0 Then
                negativePart = ""
            Else
                negativePart = henkan("-" & lastchr, mojitype)
            End If
        Else
            mainPart = henkan(moji, mojitype)
            negativePart = ""
        End If
        Return mainPart & negativePart

    End Function

    Public Shared Function henkan(ByVal moji As String, ByVal mojitype As String) As String
        Dim kanjiDigits() As String = {"十", "一", "二", "三", "四", "五", "六", "七", "八", "九"}
        Dim formalDigits() As String = {"拾", "壱", "弐", "参", "四", "五", "六", "七", "八", "九"}

        Dim sanji As String = ""
        Dim num As Integer

        num = Val(moji)
        Select Case mojitype
            Case "123"
                sanji = Trim(Str(num))

            Case "１２３"
                sanji = StrConv(Trim(Str(num)), vbWide)

            Case "百二十三"
                If num < 0 Then
                    sanji = "ノ"
                    num = Math.Abs(num)
                End If
                If num >= 100 Then
                    If num >= 200 Then
                        sanji = sanji & kanjiDigits(Int(num / 100))
                    End If
                    sanji = sanji & "百"
                    num = num Mod 100
                End If
                If num >= 10 Then
                    If num >= 20 Then
                        sanji = sanji & kanjiDigits(Int(num / 10))
                    End If
                    sanji = sanji & "十"
                    num = num Mod 10
                End If
                If num > 0 Then
                    sanji = sanji & kanjiDigits(num)
                End If

            Case "一二三", "一ニ三"
                ' 003's fourth button, and so its .mta files, write this style with katakana ニ.
                If num < 0 Then
                    sanji = "ノ"
                    num = Math.Abs(num)
                End If
                If num >= 100 Then
                    sanji = sanji & kanjiDigits(Int(num / 100))
                End If
                num = num Mod 100
                If num < 10 Then
                    sanji = sanji & "０"
                Else
                    sanji = sanji & kanjiDigits(Int(num / 10))
                End If
                num = num Mod 10
                If num = 0 Then
                    sanji = sanji & "０"
                Else
                    sanji = sanji & kanjiDigits(num)
                End If

            Case "百弐拾参"
                If num < 0 Then
                    sanji = "ノ"
                    num = Math.Abs(num)
                End If
                ' This follows the "百二十三" rules but uses formalDigits.
                If num >= 100 Then
                    If num >= 200 Then
                        sanji = sanji & formalDigits(Int(num / 100))
                    End If
                    sanji = sanji & "百"
                    num = num Mod 100
                End If
                If num >= 10 Then
                    If num >= 20 Then
                        sanji = sanji & formalDigits(Int(num / 10))
                    End If
                    sanji = sanji & "拾"
                    num = num Mod 10
                End If
                If num > 0 Then
                    sanji = sanji & formalDigits(num)
                End If

            Case "壱百弐拾参"
                If num < 0 Then
                    sanji = "ノ"
                    num = Math.Abs(num)
                End If
                If num >= 100 Then
                    sanji = sanji & formalDigits(Int(num / 100))
                    sanji = sanji & "百"
                    num = num Mod 100
                End If

                If num >= 10 Then
                    sanji = sanji & formalDigits(Int(num / 10))
                    sanji = sanji & "拾"
                    num = num Mod 10
                End If

                If num > 0 Then
                    sanji = sanji & formalDigits(num)
                End If
        End Select

        Return sanji
    End Function
End Class
