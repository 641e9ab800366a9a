' Writes the text-mode cover page of a calculation report as lines to the already open file number
' 101, so the caller must have opened that file number before calling either routine. Output_Cover
' builds a general cover with the project name, a bracketed report title built from In_kbn and a
' block of building facts. Output_Cover_rc builds a section cover whose explanatory paragraph is
' picked by substring match on In_nam. Both read form-level fields such as Data_Nam, Koj_Kbn_nam,
' Koj_Kbn_mei and the date and version print flags. Both pad with blank lines so the footer lands
' on the same line whatever optional content is left out.
Imports System.IO
Partial Public Class Form_Operation_execution
    Inherits Form

    ''' <summary>
    ''' In_kbn supplies the report-kind text for the title. An In_pos of 0 selects the building-wide
    ''' Buk_* facts, and any other value selects that entry of each mas_Koj_kbn_* array.
    ''' </summary>
    Private Sub Output_Cover(ByVal In_kbn As String, ByVal In_pos As Integer)


        '計算書の表紙を出力する
        Dim i As Integer
        ' These 31 blank lines, together with the later fixed blank runs, set where the name,
        ' title, facts and footer fall on the page.
        For i = 0 To 30
            PrintLine(101, "  ")
        Next

        ' The pad count is half the room left in 137 columns after LenB of the trimmed name, and
        ' CInt rounds halves to even: LenB 36 gives 101/2 = 50.5, which becomes 50, and LenB 38
        ' gives 49.5, which also becomes 50.
        Dim space As Integer = CInt((137 - LenB(Trim(Data_Nam))) / 2)
        Dim mss As String = FixStr(" ", space) + Trim(Data_Nam)
        ' When Koj_Kbn_nam is non-blank, the line is rebuilt from Koj_Kbn_mei and Data_Nam is not
        ' printed. The empty Else keeps the Data_Nam line.
        If Len(Trim(Koj_Kbn_nam)) > 0 Then
            space = CInt((137 - LenB(Trim(Koj_Kbn_mei))) / 2)
            mss = FixStr(" ", space) + Trim(Koj_Kbn_mei)
        Else
        End If
        PrintLine(101, mss)

        ' These two loops give six blank lines between the name line and the title line.
        For i = 0 To 1
            PrintLine(101, "  ")
        Next

        For i = 0 To 3
            PrintLine(101, "  ")
        Next

        ' A kind containing 総合 goes after the fixed phrase inside the brackets, and any other kind
        ' goes before it.
        If InStr(1, In_kbn, "総合") <> 0 Then
            mss = "【 積算数量算出書 " & Trim(In_kbn) & " 】"
        Else
            mss = "【 " & Trim(In_kbn) & " 積算数量算出書  】"
        End If

        ' The pad count is taken from LenB of the whole bracketed title, brackets included.
        space = CInt((137 - LenB(mss)) / 2)
        mss = FixStr(" ", space) + mss

        PrintLine(101, mss)

        For i = 0 To 41
            PrintLine(101, "  ")
        Next

        Dim j As Integer
        Dim Buf_Basyo As String = ""
        Dim Buf_Youto As String = ""
        Dim Buf_Kouzou As String = ""
        Dim Buf_Tatemen_Ken As String = ""
        Dim Buf_Tatemen_Nobe As String = ""
        Dim Buf_Xspan As String = ""
        Dim Buf_Yspan As String = ""
        Dim Buf_Zspan As String = ""
        ' j counts the lines left out by blank fields, two per field, so they can be made up after
        ' the block.
        j = 0

        ' When In_pos is non-zero, it must be a valid index of every mas_Koj_kbn_* array.
        If In_pos = 0 Then
            Buf_Basyo = Buk_jyusyo
            Buf_Youto = Buk_youto
            Buf_Kouzou = Buk_kouzou
            Buf_Tatemen_Ken = Buk_kenci
            Buf_Tatemen_Nobe = Buk_nobe
            Buf_Xspan = Buk_xspn
            Buf_Yspan = Buk_yspn
            Buf_Zspan = Buk_zspn
        Else
            Buf_Basyo = mas_Koj_kbn_basyo(In_pos)
            Buf_Youto = mas_Koj_kbn_youto(In_pos)
            Buf_Kouzou = mas_Koj_kbn_kouzou(In_pos)
            Buf_Tatemen_Ken = mas_Koj_kbn_ken(In_pos)
            Buf_Tatemen_Nobe = mas_Koj_kbn_nob(In_pos)
            Buf_Xspan = mas_Koj_kbn_xspan(In_pos)
            Buf_Yspan = mas_Koj_kbn_yspan(In_pos)
            Buf_Zspan = mas_Koj_kbn_zspan(In_pos)
        End If


        ' A field is shown only if it is non-blank after Trim, but the untrimmed value is printed.
        ' Each shown field writes a label line at a 21-column indent plus one blank line, and each
        ' blank field adds 2 to j instead.
        If Len(Trim(Buf_Basyo)) > 0 Then
            mss = "●　建 築 場 所：" + Buf_Basyo
            mss = FixStr(" ", 21) + mss
            PrintLine(101, mss)
            PrintLine(101, "  ")
        Else
            j = j + 2
        End If

        If Len(Trim(Buf_Youto)) > 0 Then
            mss = "●　建 物 用 途：" + Buf_Youto
            mss = FixStr(" ", 21) + mss
            PrintLine(101, mss)
            PrintLine(101, "  ")
        Else
            j = j + 2
        End If

        If Len(Trim(Buf_Kouzou)) > 0 Then
            mss = "●　主 体 構 造：" + Buf_Kouzou
            mss = FixStr(" ", 21) + mss
            PrintLine(101, mss)
            PrintLine(101, "  ")
        Else
            j = j + 2
        End If

        If Len(Trim(Buf_Tatemen_Ken)) > 0 Then
            ' RSet right-aligns the area and its unit in 13 characters, keeping only the leftmost
            ' 13 if the text is longer.
            mss = "●　建 築 面 積：" + RSet(Buf_Tatemen_Ken + " ㎡", 13)
            mss = FixStr(" ", 21) + mss
            PrintLine(101, mss)
            PrintLine(101, "  ")
        Else
            j = j + 2
        End If

        If Len(Trim(Buf_Tatemen_Nobe)) > 0 Then
            mss = "●　延 床 面 積：" + RSet(Buf_Tatemen_Nobe + " ㎡", 13)
            mss = FixStr(" ", 21) + mss
            PrintLine(101, mss)
            PrintLine(101, "  ")
        Else
            j = j + 2
        End If

        If Len(Trim(Buf_Xspan)) > 0 Then
            ' The span and floor counts take trailing spaces in place of a unit before the same
            ' 13-character right alignment.
            mss = "●　Ｘ スパン数：" + RSet(Buf_Xspan + "   ", 13)
            mss = FixStr(" ", 21) + mss
            PrintLine(101, mss)
            PrintLine(101, "  ")
        Else
            j = j + 2
        End If

        If Len(Trim(Buf_Yspan)) > 0 Then
            mss = "●　Ｙ スパン数：" + RSet(Buf_Yspan + "   ", 13)
            mss = FixStr(" ", 21) + mss
            PrintLine(101, mss)
            PrintLine(101, "  ")
        Else
            j = j + 2
        End If

        If Len(Trim(Buf_Zspan)) > 0 Then
            mss = "●　階　　　 数：" + RSet(Buf_Zspan + "   ", 13)
            mss = FixStr(" ", 21) + mss
            PrintLine(101, mss)
            PrintLine(101, "  ")
        Else
            j = j + 2
        End If

        ' The loop runs 4 + j times. For example, if the use and floor-count fields are blank, j =
        ' 4 and 8 blank lines are written, which covers the 4 lines those fields would have taken,
        ' so the footer stays put.
        For i = 0 To 3 + j
            PrintLine(101, "  ")
        Next

        ' The date line appears only when Date_Print_Flg is set. Non-blank Date_Print_nam text
        ' wins over today's date, which & turns into text in the current culture's format. Both
        ' are right-aligned to 130 columns.
        If Date_Print_Flg = True Then
            If Len(Trim(Date_Print_nam)) > 0 Then
                mss = RSet("Date " & Date_Print_nam, 130)
            Else
                Dim Today_Date = Date.Today
                mss = RSet("Date " & Today_Date, 130)
            End If
            PrintLine(101, mss)
        End If

        ' With the flag set, the version line also carries the running executable's last write
        ' time in brackets; otherwise only the fixed text is printed.
        If version_Date_Print_Flg = True Then
            Dim fileName As String
            fileName = Application.ExecutablePath
            Dim lastModified As Date
            lastModified = System.IO.File.GetLastWriteTime(fileName)
            mss = RSet("System Es_Pro_2022 [" & lastModified & "]", 130)
            PrintLine(101, mss)
        Else
            mss = RSet("System Es_Pro_2022 ", 130)
            PrintLine(101, mss)
        End If

        ' A fixed right-aligned credit line always ends this cover.
        mss = RSet("by Sample Works Taro Suzuki", 130)
        PrintLine(101, mss)

    End Sub
    Private Sub Output_Cover_rc(ByVal In_nam As String, ByVal in_pos As Integer)

        '計算書の表紙を出力する
        Dim Page As Integer
        ' Page starts at 1 and counts only lines written from the four-blank group onward, not the
        ' first 31 blanks, the name line or the two blanks after it. The fill loop below depends
        ' on this count.
        Page = 1
        Dim i As Integer
        For i = 0 To 30
            PrintLine(101, "  ")
        Next

        Dim space As Integer = CInt((137 - LenB(Trim(Data_Nam))) / 2)
        Dim mss As String = FixStr(" ", space) + Trim(Data_Nam)
        If Len(Trim(Koj_Kbn_nam)) > 0 Then
            space = CInt((137 - LenB(Trim(Koj_Kbn_mei))) / 2)
            mss = FixStr(" ", space) + Trim(Koj_Kbn_mei)
        Else
        End If
        PrintLine(101, mss)

        For i = 0 To 1
            PrintLine(101, "  ")
        Next
        For i = 0 To 3
            PrintLine(101, "  ")
            Page = Page + 1
        Next

        ' Names containing 部材定義 get the "の出力" suffix, and all other names get " 数量算出書".
        If InStr(1, In_nam, "部材定義") <> 0 Then
            mss = In_nam + "の出力"
        Else
            mss = In_nam + " 数量算出書"
        End If
        space = CInt((137 - LenB(mss)) / 2)
        mss = FixStr(" ", space) + mss

        PrintLine(101, mss)
        Page = Page + 1

        ' After the title and these 11 blanks, Page is 1 + 4 + 1 + 11 = 17 before any paragraph is
        ' written.
        For i = 0 To 10
            PrintLine(101, "  ")
            Page = Page + 1
        Next

        Dim j As Integer
        j = 0
        ' Only the first matching substring in this ElseIf chain is used, and a name matching none
        ' gets no paragraph. Each branch raises Page once for every line it writes, blank lines
        ' included.
        If InStr(1, In_nam, "ＲＣ部材定義") <> 0 Then
            mss = "・ここでは、部材リストの入力データを出力しています。"
            mss = FixStr(" ", 21) + mss
            PrintLine(101, mss)
            Page = Page + 1

            PrintLine(101, "  ")
            Page = Page + 1
            mss = "・この部材リストは、「一連」「個別」計算で参照されています。"
            mss = FixStr(" ", 21) + mss
            PrintLine(101, mss)
            Page = Page + 1
        ElseIf InStr(1, In_nam, "ＲＣ一連") <> 0 Then

            ' This paragraph writes eight lines in all, raising Page from 17 to 25.
            mss = "・ここでは、建物のｽﾊﾟﾝ･階数、ｽﾊﾟﾝ長･階高を3次元で定義し、定義されたｸﾞﾘｯﾄﾞ上に<基礎><柱><梁><床><壁>を配置し、"
            mss = FixStr(" ", 21) + mss
            PrintLine(101, mss)
            Page = Page + 1

            mss = "　部位ごとに、「寄り」「レベル」を与え、各々の内法長･連続性を自動計算しています。"
            mss = FixStr(" ", 21) + mss
            PrintLine(101, mss)
            Page = Page + 1

            PrintLine(101, "  ")
            Page = Page + 1

            mss = "・数量計算書は、区分Noの行に出力されている、[  ]内に、通り記号などで拾った場所を表現しています"
            mss = FixStr(" ", 21) + mss
            PrintLine(101, mss)
            Page = Page + 1

            PrintLine(101, "  ")
            Page = Page + 1
            PrintLine(101, "  ")
            Page = Page + 1

            mss = "・計算結果は、アウトプット右肩表記(ＲＣ 部位集計表 P.***)の「一連」の列に集計されています"
            mss = FixStr(" ", 21) + mss
            PrintLine(101, mss)
            Page = Page + 1

            PrintLine(101, "  ")
            Page = Page + 1
        ElseIf InStr(1, In_nam, "ＲＣ個別") <> 0 Then

            mss = "・ここでは、<基礎><柱><梁><床><壁>の部位ごとに、パーツ単位で自動計算されています"
            mss = FixStr(" ", 21) + mss
            PrintLine(101, mss)
            Page = Page + 1

            PrintLine(101, "  ")
            Page = Page + 1

            mss = "・各部位の断面リスト符号ごとに、算入層・部材長さ・倍数を直接指定し、項目・数量は自動計算されています"
            mss = FixStr(" ", 21) + mss
            PrintLine(101, mss)
            Page = Page + 1

            PrintLine(101, "  ")
            Page = Page + 1

            mss = "・数量計算書は、区分Noの行に出力されている、[  ]内に、通り記号などで拾った場所を表現しています"
            mss = FixStr(" ", 21) + mss
            PrintLine(101, mss)
            Page = Page + 1

            PrintLine(101, "  ")
            Page = Page + 1
            PrintLine(101, "  ")
            Page = Page + 1

            mss = "・計算結果は、アウトプット右肩表記(ＲＣ 部位集計表 P.***)の「個別」の列に集計されています"
            mss = FixStr(" ", 21) + mss
            PrintLine(101, mss)
            Page = Page + 1

            PrintLine(101, "  ")
            Page = Page + 1

        ElseIf InStr(1, In_nam, "鉄骨部材定義") <> 0 Then      'KT-50 2022 09/30
            mss = "・ここでは、部材リストの入力データを出力しています。"
            mss = FixStr(" ", 21) + mss
            PrintLine(101, mss)
            Page = Page + 1

            PrintLine(101, "  ")
            Page = Page + 1
            mss = "・この部材リストは、「一連」「個別」計算で参照されています。"
            mss = FixStr(" ", 21) + mss
            PrintLine(101, mss)
            Page = Page + 1
        ElseIf InStr(1, In_nam, "鉄骨一連") <> 0 Then

            mss = "・ここでは、建物のｽﾊﾟﾝ･階数、ｽﾊﾟﾝ長･階高を3次元で定義し、定義されたｸﾞﾘｯﾄﾞ上に<柱><梁><床>を配置し、"
            mss = FixStr(" ", 21) + mss
            PrintLine(101, mss)
            Page = Page + 1

            mss = "　部位ごとに、「寄り」「レベル」を与え、各々の内法長･連続性を自動計算しています。"
            mss = FixStr(" ", 21) + mss
            PrintLine(101, mss)
            Page = Page + 1

            PrintLine(101, "  ")
            Page = Page + 1

            mss = "・数量計算書は、区分Noの行に出力されている、[  ]内に、通り記号などで拾った場所を表現しています"
            mss = FixStr(" ", 21) + mss
            PrintLine(101, mss)
            Page = Page + 1

            PrintLine(101, "  ")
            Page = Page + 1
            PrintLine(101, "  ")
            Page = Page + 1

            mss = "・計算結果は、アウトプット右肩表記(鉄骨 部位集計表 P.***)の「一連」の列に集計されています"
            mss = FixStr(" ", 21) + mss
            PrintLine(101, mss)
            Page = Page + 1

            PrintLine(101, "  ")
            Page = Page + 1
        ElseIf InStr(1, In_nam, "鉄骨個別") <> 0 Then           '鉄骨
            mss = "・ここでは、<柱><梁>の部位ごとに、パーツ単位で自動計算されています"
            mss = FixStr(" ", 21) + mss
            PrintLine(101, mss)
            Page = Page + 1

            PrintLine(101, "  ")
            Page = Page + 1

            mss = "・各部位の断面リスト符号ごとに、算入層・部材長さ・倍数を直接指定し、項目・数量は自動計算されています"
            mss = FixStr(" ", 21) + mss
            PrintLine(101, mss)
            Page = Page + 1

            PrintLine(101, "  ")
            Page = Page + 1

            mss = "・数量計算書は、区分Noの行に出力されている、[  ]内に、通り記号などで拾った場所を表現しています"
            mss = FixStr(" ", 21) + mss
            PrintLine(101, mss)
            Page = Page + 1

            PrintLine(101, "  ")
            Page = Page + 1
            PrintLine(101, "  ")
            Page = Page + 1

            mss = "・計算結果は、アウトプット右肩表記(鉄骨 部位集計表 P.***)の「個別」の列に集計されています"
            mss = FixStr(" ", 21) + mss
            PrintLine(101, mss)
            Page = Page + 1

            PrintLine(101, "  ")
            Page = Page + 1
        End If

        ' The loop writes 101 - Page blanks, so paragraph plus fill is always 84 lines. With no
        ' paragraph, Page is 17 and 84 blanks are written; the RC definition branch gives Page 20
        ' and 81 blanks; the RC 一連 branch gives Page 25 and 76 blanks.
        For i = 0 To 100 - Page
            PrintLine(101, "  ")
        Next

        ' This footer repeats Output_Cover's date, version and credit logic at 130-column right
        ' alignment.
        If Date_Print_Flg = True Then
            If Len(Trim(Date_Print_nam)) > 0 Then
                mss = RSet("Date " & Date_Print_nam, 130)
            Else
                Dim Today_Date = Date.Today
                mss = RSet("Date " & Today_Date, 130)
            End If
            PrintLine(101, mss)
        End If

        If version_Date_Print_Flg = True Then
            Dim fileName As String
            fileName = Application.ExecutablePath
            Dim lastModified As Date
            lastModified = System.IO.File.GetLastWriteTime(fileName)
            mss = RSet("System Es_Pro_2022 [" & lastModified & "]", 130)
            PrintLine(101, mss)
        Else
            mss = RSet("System Es_Pro_2022 ", 130)
            PrintLine(101, mss)
        End If

        mss = RSet("by Sample Works Taro Suzuki", 130)
        PrintLine(101, mss)
        ' Unlike Output_Cover, this cover ends with a line holding a single tab character after
        ' the credit line.
        PrintLine(101, ControlChars.Tab)

    End Sub


End Class
