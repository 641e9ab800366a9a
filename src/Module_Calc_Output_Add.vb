''' <summary>
''' Turns reinforcing-bar takeoff figures into printed calculation lines and delimited
''' material-summary rows. Each Bar_Output method checks its inputs, computes a length or count, and
''' writes the worked formula through Output_Line to file 101. It then passes the same figure to
''' Out_Bui_Syuukei, which writes one row to file 102, so both files must be open before any call.
''' Output_Line keeps the page state in Line_Count and Page_Count and prints a header whenever a
''' page starts. Round_Processing separately picks the decimal places for a quantity string from the
''' Round_Process flags, the ros_nam part names and the scrap labels, and callers must fill all of
''' these first.
''' </summary>
Module Module_Calc_Output_Add
    ''' <summary>
    ''' When True, Output_Line adds a date after the project name in every page header. When False
    ''' it pads that spot with ten spaces instead.
    ''' </summary>
    Public Date_Print_Flg As Boolean
    ''' <summary>
    ''' Used as that header date when it is not blank. A blank value makes Output_Line fall back to
    ''' DateTime.Today.
    ''' </summary>
    Public Date_Print_nam As String

    Public version_Date_Print_Flg As Boolean
    Public ans As MsgBoxResult
    Public kek As Double

    '行数計算 1ページ 106行まで　107行以上で改ページ
    Public smst As String
    Public smsg As String = ""
    ''' <summary>
    ''' Counts the body lines on the current page. Output_Line increments it on each call and resets
    ''' it to 1 once it has passed 106. Nothing in this module sets it back to zero, so it carries
    ''' over from one report to the next unless the caller resets it.
    ''' </summary>
    Public Line_Count As Integer
    Public Output_Flg As Boolean
    Public Printer_Flg As Boolean
    Public Printer_kbn_Count As Integer
    Public Calc_Koj_Kbn_n As Integer
    Public Calc_Koj_Kbn_nam() As String
    Public Calc_Koj_Kbn_meisyou() As String
    Public Current_Kojkubun_no As Integer

    '３月版						計測番号	計測名		Csv
    Public Calc_Data_path(,) As String	'1 	CALC_MSTB	'2 	CALC_RSTB	'3 	CALC_KSTB	'8 	CALC_MSTS
    Public err_mes_path(,) As String

    Public Calc_Rcichiren_Data_path(,) As String	'1 	RC1 CALC_MSTB	'2 	RC1 CALC_RSTB	'3 	RC1 CALC_KSTB	'8 	RC1 CALC_MSTS
    Public err_mes_Rcichiren_path(,) As String

    Public Calc_Rckobetu_Data_path(,) As String	'1 	RC2 CALC_MSTB	'2 	RC2 CALC_RSTB	'3 	RC2 CALC_KSTB	'8 	RC2 CALC_MSTS
    Public err_mes_Rckobetu_path(,) As String

    Public Calc_Sichiren_Data_path(,) As String	'1 	SC1 CALC_MSTB	'2 	SC1 CALC_RSTB	'3 	SC1 CALC_KSTB	'8 	SC1 CALC_MSTS
    Public err_mes_Sichiren_path(,) As String
    Public Calc_Skobetu_Data_path(,) As String	'1 	SC2 CALC_MSTB	'2 	SC2 CALC_RSTB	'3 	SC2 CALC_KSTB	'8 	SC2 CALC_MSTS
    Public err_mes_Skobetu_path(,) As String

    ''' <summary>
    ''' Part names that Round_Processing compares with its trimmed part argument. Entries 0 and 1
    ''' trigger rebar rounding, entries 2, 3 and 5 trigger steel rounding, and entry 6 triggers
    ''' concrete rounding. The array must therefore hold at least seven elements before
    ''' Round_Processing runs.
    ''' </summary>
    Public ros_n As Integer
    Public ros_nam() As String
    Public ros_Value() As String
    Public ros_memo() As String

    '端数処理有無
    Public Round_Process_n As Integer
    ''' <summary>
    ''' Rounding switches read by Round_Processing at indexes 1 to 6: values below one in size (1),
    ''' rebar tons and kilograms (2, 3), steel tons and kilograms (4, 5) and the concrete part (6).
    ''' Index 6 must exist before the first call.
    ''' </summary>
    Public Round_Process() As Boolean

    ''' <summary>
    ''' Both collection-row writers set this to True after each row they write. Nothing in this
    ''' module sets it back to False.
    ''' </summary>
    Public keisen_Flg As Boolean
    Public Dbl_Line As String = "━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━━"
    Public Top_Line As String = "──────────────────────────────────────────────────────────────────────"
    Public Sub_Line As String = "　─────────────────────────────────────────────────────────────────────"
    Public Fuk_Line As String = "　─ ─ ─ ─ ─ ─ ─ ─ ─ ─ ─ ─ ─ ─ ─ ─ ─ ─ ─ ─ ─ ─ ─ ─ ─ ─ ─ ─ ─ ─ ─ ─ ─ ─ ─ ─ ─ ─ ─ ─ ─ ─ ─ ─ ─ ─ "

    Public rcBui_Line As String = "　　　　　　　　──────────────────────────────────────────────────────────────"

    ''' <summary>
    ''' Printed inside the parentheses of each page header, between hiroi_Kbn_nam and the page
    ''' number.
    ''' </summary>
    Public Output_Titl As String = ""


    Public Koj_Kbn_nam As String = ""	'取り込み工事区分名
    Public Koj_Kbn_file As String = ""	'出力区分名
    Public Koj_Kbn_mei As String = ""	'工事区分明細
    Public hiroi_Kbn_nam As String = ""	'表示元ステータスバー名

    Public Page_Count As Integer = 0    'ページ数
    ''' <summary>
    ''' Labels that Round_Processing searches. A row counts as a calculation row for ton or kilogram
    ''' rounding when both the work-type argument and one of these labels contain the scrap or
    ''' processing marker, and, for the two steel labels, also the plating marker.
    ''' </summary>
    Public bar_Scrap_ton As String = ""
    Public bar_Scrap_kg As String = ""
    Public ste_Scrap_ton As String = ""
    Public ste_Scrap_kg As String = ""
    ''' <summary>
    ''' Writes one body line to file 101 and keeps track of the paging. Every report line in this
    ''' module goes through here, so changing the page length or the header only needs to happen in
    ''' this method.
    ''' </summary>
    Public Sub Output_Line(ByRef in_Line As String)

        ' This is the page break. Calls 1 to 107 raise Line_Count from 1 to 107. On call 108 the
        ' count is 107, which is above 106, so a line holding only a tab character is written and
        ' the count restarts at 1. A page therefore carries 107 body lines, plus two header lines
        ' that are not counted.
        If Line_Count > 106 Then
            PrintLine(101, Chr(9))
            Line_Count = 1
        Else
            Line_Count += 1
        End If

        ' A count of 1 means this line opens a page, whether it is the very first call (Line_Count
        ' starting at 0) or the first line after a break. So the header is printed before the body
        ' line.
        If Line_Count = 1 Then
            Page_Count += 1
            ' The project name is padded or cut by FixStr to 95 characters so the date and the
            ' parenthesised title start at the same column on every page.
            Dim T_Line As String = "工事名：" & FixStr(Trim(Data_Nam), 95)
            '#### ##追加'###################################
            If Len(Trim(Koj_Kbn_mei)) > 0 Then
                ' A non-blank Koj_Kbn_mei replaces Data_Nam in the header but keeps the same
                ' 95-character field.
                T_Line = "工事名：" & FixStr(Trim(Koj_Kbn_mei), 95)
            Else
            End If
            '############################################
            If Date_Print_Flg = True Then
                If Len(Trim(Date_Print_nam)) > 0 Then
                    T_Line = T_Line & " " & Date_Print_nam
                Else
                    ' Concatenating a DateTime converts it with the current culture's default
                    ' format, so the width of this part can vary from machine to machine.
                    Dim mDate As DateTime = DateTime.Today
                    T_Line = T_Line & " " & mDate
                End If
            Else
                ' Ten spaces keep the width roughly the same when no date is printed.
                T_Line = T_Line & FixStr(" ", 10)
            End If

            ' Example header end: with hiroi_Kbn_nam "A", Output_Titl "B" and page 3 this appends
            ' " (A B P.3)". Page_Count is never reset here, so numbering continues across reports
            ' unless the caller zeroes it.
            T_Line = T_Line & " (" & hiroi_Kbn_nam & " " & Output_Titl & " P." & Page_Count & ")"
            PrintLine(101, T_Line)
            ' The second header line holds a single full-width space, which gives a blank-looking
            ' spacer line without counting against Line_Count.
            T_Line = "　"
            PrintLine(101, T_Line)
        End If
        ' The caller's line is written after any header, so the header always comes before the
        ' first body line of its page.
        PrintLine(101, in_Line)

    End Sub

    ''' <summary>
    ''' Decides how many decimals the quantity string In_kek keeps and returns the formatted text in
    ''' Ret_kek. The part name In_bui, the work type In_kou and the unit In_tan choose which rule
    ''' applies. The rule blocks run in a fixed order (general, rebar, steel, concrete, then a
    ''' zero-avoidance ladder), and a later block that matches overwrites Ret_kek from an earlier
    ''' one.
    ''' </summary>
    Public Sub Round_Processing(ByRef In_kek As String, ByRef In_bui As String, ByRef In_kou As String, ByRef In_tan As String, ByRef Ret_kek As String)

        ' A blank quantity returns at once and leaves Ret_kek exactly as the caller passed it.
        If Len(Trim(In_kek)) <= 0 Then
            Exit Sub
        End If

        Dim kek_work As Double
        Dim mkek, mKeta As Object
        Dim handen As Boolean
        Dim zeroFlg As Integer


        If Val(In_kek) <= 0 Then
            zeroFlg = 1
        End If

        '重量計算書数量端数処理
        kek_work = Val(In_kek)
        ' mkek keeps the original value. Every later rule reformats from mkek, not from Ret_kek,
        ' so each rule replaces the previous result instead of compounding it.
        mkek = kek_work
        mKeta = 0

        '数量１００以上は整数のみ
        If kek_work > 100 Then
            mKeta = 0
        Else
            mKeta = 1
        End If

        ' This base result stands unless a later rule matches. The "#,##0.0" mask inserts
        ' thousands commas, which the ladder at the end has to allow for.
        Ret_kek = Format(Trim_Keta(mkek, mKeta), "#,##0.0")


        '端数処理ありの場合
        If Round_Process(1) = True Then
            '１未満　.00		１以上100未満　.0
            If kek_work < 1 And kek_work > 0 Then
                Ret_kek = Format(Trim_Keta(kek_work, 2), "#,##0.00")
            End If

            If kek_work > -1 And kek_work < 0 Then
                Ret_kek = Format(Trim_Keta(kek_work, 2), "#,##0.00")
            End If
        End If

        '################################################################################################
        '鉄筋部材計算


        handen = False
        ' The literal "計算行" part name always qualifies for rebar rounding. It also qualifies for
        ' the steel block below, which runs later and wins where its switches apply.
        If Trim(In_bui) = "計算行" Then
            handen = True			'鉄筋の計算行　常に端数処理を行う
        End If

        ' A part name equal to ros_nam(0) or ros_nam(1) also qualifies.
        If Trim(In_bui) = ros_nam(0) Or Trim(In_bui) = ros_nam(1) Then
            handen = True			'SC1　主筋のみ
        End If

        ' Both strings must contain the same marker: a work type with "ｽｸﾗｯﾌﾟ" only qualifies when
        ' bar_Scrap_ton also contains it. The four checks cover the two markers against the ton
        ' label and the kilogram label.
        If InStr(1, In_kou, "ｽｸﾗｯﾌﾟ") > 0 And InStr(1, bar_Scrap_ton, "ｽｸﾗｯﾌﾟ") > 0 Then
            handen = True						'材料集計工区鉄筋数量の計算行　TON
        End If
        If InStr(1, In_kou, "加工") > 0 And InStr(1, bar_Scrap_ton, "加工") > 0 Then
            handen = True						'材料集計工区鉄筋数量の計算行　TON
        End If

        If InStr(1, In_kou, "ｽｸﾗｯﾌﾟ") > 0 And InStr(1, bar_Scrap_kg, "ｽｸﾗｯﾌﾟ") > 0 Then
            handen = True						'材料集計工区鉄筋数量の計算行　KG
        End If
        If InStr(1, In_kou, "加工") > 0 And InStr(1, bar_Scrap_kg, "加工") > 0 Then
            handen = True						'材料集計工区鉄筋数量の計算行　KG
        End If


        '端数処理ありの場合
        If handen = True Then
            ' Converting to uppercase and then to full width lets "t", "ton", "T" or "ＴＯＮ" all
            ' compare equal to the full-width literals below, and "kg" become "ＫＧ".
            Dim s_tan As String = StrConv(StrConv(In_tan, VbStrConv.Uppercase), VbStrConv.Wide)
            '鉄筋数量決定において小数点第３位以下切り捨てる場合の処理
            If Round_Process(2) = True Then
                If s_tan = "Ｔ" Or s_tan = "ＴＯＮ" Then
                    ' Ton quantities are reformatted from mkek with two decimals.
                    Ret_kek = Format(Trim_Keta(mkek, 2), "#,##0.00")
                End If
            End If
            '鉄筋数量決定においてkg単位が小数点第１位以下切り捨てる場合の処理
            If Round_Process(3) = True Then
                If s_tan = "ＫＧ" Then
                    ' Kilogram quantities go through Trim_Keta with 0 digits, yet they still print
                    ' with one decimal place, like the general rule above 100.
                    Ret_kek = Format(Trim_Keta(mkek, 0), "#,##0.0")
                End If
            End If
        End If
        '###############端数処理鉄骨版'###############################################################################################
        '鉄骨部材計算

        handen = False
        ' The steel block resets handen and repeats the test with its own part names and labels.
        ' For a part that matches both blocks, any steel switch that applies overwrites the rebar
        ' result.
        If Trim(In_bui) = "計算行" Then
            handen = True			'鉄筋の計算行　常に端数処理を行う
        End If

        ' Steel uses ros_nam entries 2, 3 and 5. Entry 4 is not consulted here.
        If Trim(In_bui) = ros_nam(2) Or Trim(In_bui) = ros_nam(3) Or Trim(In_bui) = ros_nam(5) Then
            handen = True			'鉄骨のチャンネル柱　チャンネル大梁　ブレース
        End If

        If InStr(1, In_kou, "ｽｸﾗｯﾌﾟ") > 0 And InStr(1, ste_Scrap_ton, "ｽｸﾗｯﾌﾟ") > 0 Then
            handen = True						'材料集計工区鉄骨数量の計算行　TON
        End If
        If InStr(1, In_kou, "加工") > 0 And InStr(1, ste_Scrap_ton, "加工") > 0 Then
            handen = True						'材料集計工区鉄骨数量の計算行　TON
        End If
        ' The work type is widened and searched for katakana "メッキ", while the label is widened and
        ' searched for hiragana "めっき". So a half-width katakana entry in In_kou still matches, but
        ' the two strings are tested for different spellings. The next check catches hiragana in
        ' both.
        If InStr(1, StrConv(In_kou, VbStrConv.Wide), "メッキ") > 0 And InStr(1, StrConv(ste_Scrap_ton, VbStrConv.Wide), "めっき") > 0 Then
            handen = True						'材料集計工区鉄骨数量の計算行　TON
        End If

        If InStr(1, In_kou, "めっき") > 0 And InStr(1, ste_Scrap_ton, "めっき") > 0 Then
            handen = True						'材料集計工区鉄骨数量の計算行　TON
        End If
        If InStr(1, In_kou, "ｽｸﾗｯﾌﾟ") > 0 And InStr(1, ste_Scrap_kg, "ｽｸﾗｯﾌﾟ") > 0 Then
            handen = True						'材料集計工区鉄骨数量の計算行　KG
        End If
        If InStr(1, In_kou, "加工") > 0 And InStr(1, ste_Scrap_kg, "加工") > 0 Then
            handen = True						'材料集計工区鉄骨数量の計算行　KG
        End If
        If InStr(1, StrConv(In_kou, VbStrConv.Wide), "メッキ") > 0 And InStr(1, StrConv(ste_Scrap_kg, VbStrConv.Wide), "めっき") > 0 Then
            handen = True						'材料集計工区鉄骨数量の計算行　KG
        End If
        If InStr(1, In_kou, "めっき") > 0 And InStr(1, ste_Scrap_kg, "めっき") > 0 Then
            handen = True						'材料集計工区鉄骨数量の計算行　KG
        End If
        '端数処理ありの場合
        If handen = True Then
            ' This uses the same unit normalisation as the rebar block, but steel is controlled by
            ' switches 4 and 5.
            Dim s_tan As String = StrConv(StrConv(In_tan, VbStrConv.Uppercase), VbStrConv.Wide)
            '鉄骨数量決定において小数点第３位以下切り捨てる場合の処理
            If Round_Process(4) = True Then
                If s_tan = "Ｔ" Or s_tan = "ＴＯＮ" Then
                    Ret_kek = Format(Trim_Keta(mkek, 2), "#,##0.00")
                End If
            End If
            '鉄骨数量決定においてkg単位が小数点第１位以下切り捨てる場合の処理
            If Round_Process(5) = True Then
                If s_tan = "ＫＧ" Then
                    Ret_kek = Format(Trim_Keta(mkek, 0), "#,##0.0")
                End If
            End If
        End If

        'コンクリート部材計算
        If Trim(In_bui) = ros_nam(6) Then			'RC1　柱の場合のみ4.321m3=4.32m3

            ' Only the part named ros_nam(6) is affected. With switch 6 on it keeps two decimals,
            ' so 4.32 stays "4.32" instead of one digit.
            If Round_Process(6) = True Then
                Ret_kek = Format(Trim_Keta(mkek, 2), "#,##0.00")
            End If
        End If

        'ここから共通処理 '一番高い不定小数点最高の数値に桁を合わせる
        '下記の桁数は処理済みの数値をキャストしているので 投入前の数値がゼロの場合は下の処理を実行している事　アリ
        'ゼロの場合、不定小数点最高の数値で桁数を比較するだけでよく、2017/06/27　11:03

        If Val(Ret_kek) = 0 Then
            ' This step only runs when mKeta is 0, that is when the input was above 100. Such a
            ' value can only come out as zero through an earlier rule.
            If mKeta = 0 Then
                mKeta += 1
                Ret_kek = Format(Trim_Keta(mkek, 1), "#,##0.0")
            End If
        End If

        If Val(Ret_kek) = 0 Then
            ' Example: 0.004 starts with mKeta 1 and gives zero at one digit. This step tries two
            ' digits, which is still zero, so the next step prints "0.004". Likewise a kilogram
            ' 0.4 cut to zero by switch 3 comes back here as "0.40".
            If mKeta = 1 Then
                mKeta += 1
                Ret_kek = Format(Trim_Keta(mkek, 2), "#,##0.00")
            End If
        End If

        If Val(Ret_kek) = 0 Then
            ' Three digits is the last step. A value that is still zero after it stays as the zero
            ' string.
            If mKeta = 2 Then
                mKeta += 1
                Ret_kek = Format(Trim_Keta(mkek, 3), "#,##0.000")
            End If
        End If

    End Sub
    ''' <summary>
    ''' Prints the length of a straight main bar and its joint count, then writes the matching
    ''' summary rows. It returns without output when the bar count is zero or negative, or when the
    ''' diameter In_kei is blank.
    ''' </summary>
    Public Sub Bar_Output(In_bui As String, In_sou As String, In_kom As String, In_kei As String, In_Bkyo As String, In_teL As String,
                          In_uci As String, In_teR As String, In_jnL As String, In_barN As Integer,
                          In_jnt_kom As String, In_jnt_kei As String, In_jnt_nnn As Double, In_bai As String)

        If Val(In_barN) <= 0 Then
            Exit Sub
        End If

        If Len(Trim(In_kei)) <= 0 Then
            Exit Sub
        End If
        Dim ksy As String = ""
        ' Each length is formatted to two decimals and read back with Val before it is summed. So
        ' the arithmetic uses exactly the figures printed on the line, and the printed terms add
        ' up to the printed total.
        Dim teL As String = Format(Val(In_teL), "0.00")
        Dim teR As String = Format(Val(In_teR), "0.00")
        Dim uci As String = Format(Val(In_uci), "0.00")
        Dim jnL As String = Format(Val(In_jnL), "0.00")
        Dim bar As String = Format(In_barN, "0")

        '長さ　U字フックが無いと２回になるのを修正

        ksy = "  " & FixStr(In_kom, 8) & " " & FixStr(In_kei, 8) & " " & FixStr(In_Bkyo, 6) & ":"
        ' The terms are displayed in the order left end, middle, right end, joint length, and each
        ' is right-aligned in seven characters.
        ksy = ksy & "(" & RSet(teL, 7) & " +" & RSet(uci, 7) & " +" & RSet(teR, 7) & " +" & RSet(jnL, 7) & " )" & " *" & RSet(bar, 4)
        ' Example: 0.50 + 5.00 + 0.80 + 0.50 = 6.80, times 4 bars gives 27.20.
        Dim nna As Double = (Val(teL) + Val(uci) + Val(jnL) + Val(teR)) * Val(bar)
        Dim ks As String = Format(Trim_Keta(nna, 2), "0.00")
        ' The total goes through Trim_Keta with two digits before the multiplier In_bai is
        ' applied, so 27.20 × 2 gives "54.40". Reversing the order could change the last digit.
        Dim nnb As String = Format(Val(ks) * Val(In_bai), "0.00")
        ksy = ksy & " *" & RSet(In_bai, 3) & " =" & RSet(nnb, 8) & " m"
        Dim jnt_kom As String = Trim(In_jnt_kom)
        Dim jnt_nns As String = Format(Val(In_jnt_nnn), "0.0")
        ' Joints per bar times bar count times multiplier, shown with one decimal. For example,
        ' 1.0 × 4 × 2 gives "8.0".
        Dim jnt_nnv As String = Format(Val(jnt_nns) * Val(bar) * Val(In_bai), "0.0")

        ' The joint part is appended only when a joint name is given and the count is positive.
        ' Otherwise the line ends after the metres.
        If Len(Trim(jnt_kom)) > 0 And Val(jnt_nnv) > 0 Then
            ksy = ksy & "   " & Trim(In_jnt_kom) & " " & FixStr(In_jnt_kei, 7) & ":" & RSet(jnt_nns, 5) & " *" & RSet(bar, 4)
            ksy = ksy & " *" & RSet(In_bai, 3) & " =" & RSet(jnt_nnv, 5) & " か所"	'継手はnnv　継手本数
        End If


        ' The report line goes out before any summary row, so file 101 and file 102 receive
        ' entries in the same order.
        Output_Line(ksy)	'out
        Dim Syuukei_Bui As String = "鉄筋"
        Dim Kousyu As String = "異形鉄筋"
        Dim zairyou As String = ""
        Dim tani As String = "m"
        Dim komentaku As String = "2"
        Dim bikou As String = "鉄筋数量"

        ' Arguments map by position to the row's columns: layer, part, "鉄筋" as the symbol, "異形鉄筋"
        ' as the work type, In_Bkyo as the material, the diameter, a blank finish, "m", the
        ' length, "2" and "鉄筋数量". That last remark also triggers the SRC column.
        Out_Bui_Syuukei(In_sou, In_bui, Syuukei_Bui, Kousyu, In_Bkyo, In_kei, zairyou, tani, nnb, komentaku, bikou)

        ' A lap joint (any name containing "重ね") or a blank joint name stops here, so no joint row
        ' is written for it. Mechanical and other named joints go on.
        If InStr(1, In_jnt_kom, "重ね") Or Len(Trim(In_jnt_kom)) <= 0 Then
            Exit Sub
        End If
        '継手があるか？
        If Len(Trim(jnt_kom)) > 0 And Val(jnt_nnv) > 0 Then

            bikou = "鉄筋"
            komentaku = ""
            tani = ""
            zairyou = "か所"
            Kousyu = "1"
            Syuukei_Bui = "鉄筋継手"

            ' The local variables are reused for other columns: this call writes symbol "鉄筋", the
            ' joint name as the work type, a blank material, the joint diameter, a blank finish,
            ' unit "か所", the count, factor "1" and remark "鉄筋継手".
            Out_Bui_Syuukei(In_sou, In_bui, bikou, In_jnt_kom, komentaku, In_jnt_kei, tani, zairyou, jnt_nnv, Kousyu, Syuukei_Bui)

        End If
    End Sub
    ''' <summary>
    ''' Prints and collects the number of mechanical anchorages. It returns without output when the
    ''' diameter is blank or the count is zero or negative.
    ''' </summary>
    Public Sub Bar_Output_Kikai_Teicyaku(In_bui As String, In_sou As String, In_tei_kom As String, In_tei_kei As String, In_tei_nnn As Integer, In_bai As String)

        If Len(Trim(In_tei_kei)) <= 0 Then
            Exit Sub
        End If

        If In_tei_nnn <= 0 Then
            Exit Sub
        End If

        ' The line starts with 90 spaces, so the anchorage entry sits to the right of where bar
        ' formulas are printed.
        Dim ksy As String = FixStr(" ", 90)
        ' Count times multiplier with one decimal. For example, 3 × 2 gives "6.0".
        Dim nna As String = Format(Val(In_tei_nnn) * Val(In_bai), "0.0")

        ksy = ksy & Trim(In_tei_kom) & " " & FixStr(In_tei_kei, 7) & ":        " & RSet(In_tei_nnn, 3) & " *"
        ksy = ksy & RSet(In_bai, 3) & " =" & RSet(nna, 5) & " か所"
        Output_Line(ksy)	'out

        If Val(nna) > 0 Then
            Dim Syuukei_Bui As String = "鉄筋"
            Dim zairyou As String = ""
            Dim tani As String = ""
            Dim komentaku As String = "か所"
            Dim kousyu As String = "1"
            Dim bikou As String = "鉄筋定着"
            ' The row columns are symbol "鉄筋", the anchorage name as the work type, a blank
            ' material, the diameter, a blank finish, unit "か所" (held in komentaku), the count,
            ' factor "1" and remark "鉄筋定着".
            Out_Bui_Syuukei(In_sou, In_bui, Syuukei_Bui, In_tei_kom, zairyou, In_tei_kei, tani, komentaku, nna, kousyu, bikou)	'ope add 18 05 23
        End If

    End Sub
    ''' <summary>
    ''' Prints hoop and tie lengths for one column entry and writes a summary row for each printed
    ''' line. There are three cases: welded closed hoops, spirals, and ordinary hoops. Each case
    ''' separates round from rectangular shapes by In_cc_Flg, and rectangular ones by whether
    ''' Cj_hop_nak contains "□". Every parameter is ByRef, so reassignments made here reach the
    ''' caller's variables.
    ''' </summary>
    Public Sub Bar_Output_hoop(ByRef In_bui As String, ByRef In_sou As String, ByRef In_kom As String, ByRef In_kei As String, ByRef In_Bkyo As String,
                               ByRef In_Typ As String,
                               ByRef In_nx As Integer, ByRef In_ny As Integer, ByRef In_nz As Integer,
                               ByRef In_lx As Double, ByRef In_ly As Double,
                               ByRef In_pit As Double, ByRef In_cc_Flg As Boolean, ByRef In_bai As String)

        ' It returns without output when the set count In_nz is zero or negative, or when the
        ' diameter is blank.
        If Val(In_nz) <= 0 Then
            Exit Sub
        End If

        If Len(Trim(In_kei)) <= 0 Then
            Exit Sub
        End If
        Dim ksy As String = ""

        If In_cc_Flg = True Then
            ' For a round hoop the second dimension is forced to equal the first. Because In_ly is
            ' ByRef, this also overwrites the caller's variable when one was passed.
            In_ly = In_lx
        End If

        '帯筋が丸の場合
        Dim tex As String = Format(In_lx, "0.00")
        Dim tey As String = Format(In_ly, "0.00")
        Dim nix As String = Format(In_nx, "0")
        Dim niy As String = Format(In_ny, "0")
        Dim bar As String = Format(In_nz, "0")
        Dim nns As String = ""
        Dim nnv As String = ""
        Dim kousyu As String = "異形鉄筋"
        Dim kbn As String, nna As Double, nns_work As String
        Dim Syuukei_Bui As String, Heisa_Kousyu As String, zairyou As String, komentaku As String, Kousyu_Num As String, Bikou As String

        ' Welded closed hoops come first. This branch prefixes "溶接" to the printed symbol and
        ' records the closed loop under work type "溶接閉鎖筋".
        If InStr(1, In_Typ, "溶接閉鎖") Then

            kbn = ""
            If In_cc_Flg = True Then
                kbn = "丸型"
                ksy = "  " & FixStr("溶接" & In_kom, 8) & " " & FixStr(In_kei, 8) & " " & FixStr(In_Bkyo, 6) & ":"
                ksy = ksy & "(  " & RSet(tex, 5) & " *3.14" & RSet(" ", 20) & "  ) *" & RSet(bar, 4)
                ' The round loop length is the diameter times 3.14, once per set. For example,
                ' 0.80 × 3.14 × 10 sets gives 25.12.
                nna = Val(tex) * 3.14 * Val(bar)
                nns_work = Format(Trim_Keta(nna, 2), "0.00")
                nns = Format(Val(nns_work) * Val(In_bai), "0.00")
                ksy = ksy & " *" & RSet(In_bai, 3) & " =" & RSet(nns, 8) & " m"

                Output_Line(ksy)	'out

                Syuukei_Bui = "鉄筋"
                Heisa_Kousyu = "溶接閉鎖筋"
                zairyou = "m"
                komentaku = "2"
                Bikou = "鉄筋数量"

                Out_Bui_Syuukei(In_sou, In_bui, Syuukei_Bui, Heisa_Kousyu, In_Bkyo, In_kei, kbn, zairyou, nns, komentaku, Bikou)	'Rcch-add18 05 23

                ' Intermediate ties are printed only when either direction has more than two bars.
                ' They count nx - 2 and ny - 2 straight pieces, because the outer loop already
                ' covers two bars in each direction. With 0.80 both ways, 4 × 4 bars and 10 sets:
                ' (0.8 × 2 + 0.8 × 2) × 10 = 32.00.
                If In_nx > 2 Or In_ny > 2 Then

                    ksy = "  " & FixStr(In_kom, 8) & " " & FixStr(In_kei, 8) & " " & FixStr(In_Bkyo, 6) & ":"
                    ksy = ksy & "(  " & RSet(tex, 5) & " *" & RSet(Val(nix) - 2, 2) & "      +" & RSet(tey, 5) & " *" & RSet(Val(niy) - 2, 2) & "        ) *" & RSet(bar, 4)
                    nna = (Val(tex) * (Val(nix) - 2) + Val(tey) * (Val(niy) - 2)) * Val(bar)
                    nns_work = Format(Trim_Keta(nna, 2), "0.00")
                    nns = Format(Val(nns_work) * Val(In_bai), "0.00")
                    ksy = ksy & " *" & RSet(In_bai, 3) & " =" & RSet(nns, 8) & " m"

                    ' When Cj_hop_nak2 contains "含めない", the ties are not counted as closed hoop
                    ' bar. They keep the default "異形鉄筋", or become "高強度筋" for diameters starting
                    ' with "S" or "U". Otherwise they are filed under "溶接閉鎖筋".
                    If InStr(1, Cj_hop_nak2, "含めない") Then
                        If (Mid(In_kei, 1, 1) = "S") Or (Mid(In_kei, 1, 1) = "U") Then
                            kousyu = "高強度筋"
                        End If
                    Else
                        kousyu = "溶接閉鎖筋"
                    End If

                    Output_Line(ksy)	'out

                    Syuukei_Bui = "鉄筋"
                    komentaku = ""
                    zairyou = "m"
                    Kousyu_Num = "2"
                    Bikou = "鉄筋数量"
                    Out_Bui_Syuukei(In_sou, In_bui, Syuukei_Bui, kousyu, In_Bkyo, In_kei, komentaku, zairyou, nns, Kousyu_Num, Bikou)	'Rcch-add'18 05 23


                End If

            Else
                kbn = "角型"
                ' With "□", the inner bars are closed as nested loops instead of being counted as
                ' straight ties.
                If InStr(1, Cj_hop_nak, "□") Then
                    Dim nnix As Integer = In_nx
                    Dim nniy As Integer = In_ny

                    ksy = "  " & FixStr("溶接" & In_kom, 8) & " " & FixStr(In_kei, 8) & " " & FixStr(In_Bkyo, 6) & ":"
                    ksy = ksy & "(  " & RSet(tex, 5) & " *" & RSet(2, 2) & "      +" & RSet(tey, 5) & " *" & RSet(2, 2) & "        ) *" & RSet(bar, 4)
                    nna = (Val(tex) * 2 + Val(tey) * 2) * Val(bar)
                    nns_work = Format(Trim_Keta(nna, 2), "0.00")
                    nns = Format(Val(nns_work) * Val(In_bai), "0.00")
                    ksy = ksy & " *" & RSet(In_bai, 3) & " =" & RSet(nns, 8) & " m"

                    Output_Line(ksy)	'out

                    Syuukei_Bui = "鉄筋"
                    Heisa_Kousyu = "溶接閉鎖筋"
                    zairyou = "m"
                    komentaku = "2"
                    Bikou = "鉄筋数量"

                    Out_Bui_Syuukei(In_sou, In_bui, Syuukei_Bui, Heisa_Kousyu, In_Bkyo, In_kei, kbn, zairyou, nns, komentaku, Bikou)	'Rcch-add 18 05 23


                    nnix = nnix - 2
                    nniy = nniy - 2
                    ' The number of nested loops per direction is half the bar count, rounded
                    ' down, minus 1. For 6 bars that gives 2 loops, leaving 6 - 2 - 4 = 0 straight
                    ' ties. For 5 bars it gives 1 loop and leaves 1 straight tie.
                    Dim bar_kanY As Integer = Int(In_nx / 2) - 1
                    Dim bar_kanX As Integer = Int(In_ny / 2) - 1
                    Dim i As Integer


                    If bar_kanY > 0 Then
                        For i = 1 To bar_kanY
                            ' Loop i is narrower by 2 × i bar spacings, where the spacing is In_ly
                            ' divided by (In_nx - 1). Example: ly 1.00 with 6 bars gives a spacing
                            ' of 0.20, so the loops are 0.60 and 0.20 high.
                            Dim kan_pit As Double = Trim_Keta(In_ly / (In_nx - 1), 2)
                            Dim tegire As Double = In_ly - (i * 2) * kan_pit

                            ksy = "  " & FixStr("溶接" & In_kom, 8) & " " & FixStr(In_kei, 8) & " " & FixStr(In_Bkyo, 6) & ":"
                            ksy = ksy & "(  " & RSet(tex, 5) & " *" & RSet(2, 2) & "      +" & RSet(Format(tegire, "0.00"), 5) & " *" & RSet(2, 2) & "        ) *" & RSet(bar, 4)

                            nna = (Val(tex) * 2 + tegire * 2) * Val(bar)
                            nns_work = Format(Trim_Keta(nna, 2), "0.00")
                            nns = Format(Val(nns_work) * Val(In_bai), "0.00")
                            ksy = ksy & " *" & RSet(In_bai, 3) & " =" & RSet(nns, 8) & " m"

                            Output_Line(ksy)	'out

                            Syuukei_Bui = "鉄筋"
                            Heisa_Kousyu = "溶接閉鎖筋"
                            zairyou = "m"
                            komentaku = "2"
                            Bikou = "鉄筋数量"

                            Out_Bui_Syuukei(In_sou, In_bui, Syuukei_Bui, Heisa_Kousyu, In_Bkyo, In_kei, kbn, zairyou, nns, komentaku, Bikou)	'Rcch-add18 05 23

                            ' Each nested loop uses up two bars, and the leftover count goes to
                            ' the straight-tie line below.
                            nnix = nnix - 2

                        Next i

                    End If
                    ' This mirrors the loop above for the other direction: In_lx is divided by
                    ' (In_ny - 1) and the leftover count of the second direction goes down by two
                    ' per loop.
                    If bar_kanX > 0 Then
                        For i = 1 To bar_kanX
                            Dim kan_pit As Double = Trim_Keta(In_lx / (In_ny - 1), 2)
                            Dim tegire As Double = In_lx - (i * 2) * kan_pit

                            ksy = "  " & FixStr("溶接" & In_kom, 8) & " " & FixStr(In_kei, 8) & " " & FixStr(In_Bkyo, 6) & ":"
                            ksy = ksy & "(  " & RSet(Format(tegire, "0.00"), 5) & " *" & RSet(2, 2) & "      +" & RSet(tey, 5) & " *" & RSet(2, 2) & "        ) *" & RSet(bar, 4)
                            nna = (tegire * 2 + Val(tey) * 2) * Val(bar)
                            nns_work = Format(Trim_Keta(nna, 2), "0.00")
                            nns = Format(Val(nns_work) * Val(In_bai), "0.00")
                            ksy = ksy & " *" & RSet(In_bai, 3) & " =" & RSet(nns, 8) & " m"
                            Output_Line(ksy)	'out
                            Syuukei_Bui = "鉄筋"
                            Heisa_Kousyu = "溶接閉鎖筋"
                            zairyou = "m"
                            komentaku = "2"
                            Bikou = "鉄筋数量"

                            Out_Bui_Syuukei(In_sou, In_bui, Syuukei_Bui, Heisa_Kousyu, In_Bkyo, In_kei, kbn, zairyou, nns, komentaku, Bikou)	'Rcch-add 18 05 23

                            nniy = nniy - 2

                        Next i
                    End If

                    ' A straight-tie line is printed only when bars remain after the loops. With
                    ' even bar counts in both directions nothing remains and nothing is printed.
                    If nnix >= 1 Or nniy >= 1 Then

                        ksy = "  " & FixStr(In_kom, 8) & " " & FixStr(In_kei, 8) & " " & FixStr(In_Bkyo, 6) & ":"
                        ksy = ksy & "(  " & RSet(tex, 5) & " *" & RSet(nnix, 2) & "      +" & RSet(tey, 5) & " *" & RSet(nniy, 2) & "        ) *" & RSet(bar, 4)
                        nna = (Val(tex) * nnix + Val(tey) * nniy) * Val(bar)
                        nns_work = Format(Trim_Keta(nna, 2), "0.00")
                        nns = Format(Val(nns_work) * Val(In_bai), "0.00")
                        ksy = ksy & " *" & RSet(In_bai, 3) & " =" & RSet(nns, 8) & " m"

                        kousyu = "異形鉄筋"
                        If InStr(1, Cj_hop_nak2, "含めない") Then
                            If (Mid(In_kei, 1, 1) = "S") Or (Mid(In_kei, 1, 1) = "U") Then
                                kousyu = "高強度筋"
                            End If
                        Else
                            kousyu = "溶接閉鎖筋"
                        End If
                        Output_Line(ksy)	'out

                        Syuukei_Bui = "鉄筋"
                        zairyou = "m"
                        komentaku = "2"
                        Bikou = "鉄筋数量"

                        Out_Bui_Syuukei(In_sou, In_bui, Syuukei_Bui, kousyu, In_Bkyo, In_kei, "", zairyou, nns, komentaku, Bikou)	'Row-add18 05 23 帯筋or閉鎖筋は左詰
                    End If
                Else		'異形として扱う 3/8/2018 12:47:42 PM
                    ' Without "□" a welded rectangular hoop is handled like a deformed bar: one
                    ' outer loop of 2 × width + 2 × depth per set, then straight ties when either
                    ' direction exceeds two bars.
                    ksy = "  " & FixStr("溶接" & In_kom, 8) & " " & FixStr(In_kei, 8) & " " & FixStr(In_Bkyo, 6) & ":"
                    ksy = ksy & "(  " & RSet(tex, 5) & " *" & RSet("2", 2) & "      +" & RSet(tey, 5) & " *" & RSet("2", 2) & "        ) *" & RSet(bar, 4)
                    nna = (Val(tex) * 2 + Val(tey) * 2) * Val(bar)
                    nns_work = Format(Trim_Keta(nna, 2), "0.00")
                    nns = Format(Val(nns_work) * Val(In_bai), "0.00")
                    ksy = ksy & " *" & RSet(In_bai, 3) & " =" & RSet(nns, 8) & " m"

                    Output_Line(ksy)	'out

                    Syuukei_Bui = "鉄筋"
                    Heisa_Kousyu = "溶接閉鎖筋"
                    zairyou = "m"
                    komentaku = "2"
                    Bikou = "鉄筋数量"

                    Out_Bui_Syuukei(In_sou, In_bui, Syuukei_Bui, Heisa_Kousyu, In_Bkyo, In_kei, kbn, zairyou, nns, komentaku, Bikou)	'Rcch-add18 05 23

                    If In_nx > 2 Or In_ny > 2 Then

                        ksy = "  " & FixStr(In_kom, 8) & " " & FixStr(In_kei, 8) & " " & FixStr(In_Bkyo, 6) & ":"
                        ksy = ksy & "(  " & RSet(tex, 5) & " *" & RSet(Val(nix) - 2, 2) & "      +" & RSet(tey, 5) & " *" & RSet(Val(niy) - 2, 2) & "        ) *" & RSet(bar, 4)
                        nna = (Val(tex) * (Val(nix) - 2) + Val(tey) * (Val(niy) - 2)) * Val(bar)
                        nns_work = Format(Trim_Keta(nna, 2), "0.00")
                        nns = Format(Val(nns_work) * Val(In_bai), "0.00")
                        ksy = ksy & " *" & RSet(In_bai, 3) & " =" & RSet(nns, 8) & " m"

                        kousyu = "異形鉄筋"
                        If InStr(1, Cj_hop_nak2, "含めない") Then
                            If (Mid(In_kei, 1, 1) = "S") Or (Mid(In_kei, 1, 1) = "U") Then
                                kousyu = "高強度筋"
                            End If
                        Else
                            kousyu = "溶接閉鎖筋"
                        End If
                        Output_Line(ksy)	'out

                        Syuukei_Bui = "鉄筋"
                        zairyou = "m"
                        komentaku = "2"
                        Bikou = "鉄筋数量"

                        Out_Bui_Syuukei(In_sou, In_bui, Syuukei_Bui, kousyu, In_Bkyo, In_kei, "", zairyou, nns, komentaku, Bikou)	'Row-add18 05 23 帯筋or閉鎖筋は左詰
                    End If


                End If

            End If
        ElseIf InStr(1, In_Typ, "ｽﾊﾟｲﾗﾙ") Then
            'スパイラル可筋
            kousyu = "ｽﾊﾟｲﾗﾙ筋"
            ' Spiral branch: the total length is the extra end turns at both ends plus one helix
            ' length per turn, plus an allowance for each main-bar tier, all times the multiplier.
            Dim k_kei As String = ""
            Dim mas As Double = 0

            '材料マスターから筋径断面積取得
            Get_Mas_Bar_kei(In_kei, mas, k_kei)


            '円周長X鉄筋数量
            Dim Spi_bar_kbn As String = ""
            Dim Spi_bar As Double = 0

            If In_cc_Flg = True Then
                ' The length of one turn treats the perimeter and the pitch as the legs of a right
                ' triangle. Round: 0.60 × 3.14 = 1.884 with a pitch of 0.10 gives about 1.8866,
                ' before Trim_Keta keeps four digits. Rectangular hoops use 2 × lx + 2 × ly as the
                ' perimeter.
                nna = Math.Sqrt((In_lx * 3.14) ^ 2 + In_pit ^ 2)
                Spi_bar = Trim_Keta(nna, 4)
                Spi_bar_kbn = "丸型"
            Else
                nna = Math.Sqrt((In_lx * 2 + In_ly * 2) ^ 2 + In_pit ^ 2)
                Spi_bar = Trim_Keta(nna, 4)
                Spi_bar_kbn = "角型"
            End If


            '################################################################
            '主筋１段ごとに１本追加
            Dim douA As Double = 0
            Dim yaBa1Cou As Double = 0
            ' The number before "巻" in Cj_hps_yol is the count of extra turns. The marker must
            ' come after at least one character (position above 1), or the count stays 0.
            If InStr(1, Cj_hps_yol, "巻") > 1 Then
                douA = Val(Mid(Cj_hps_yol, 1, InStr(1, Cj_hps_yol, "巻") - 1))
            End If

            ' The extra-turn length appears twice in the total, once for each end.
            Dim douN As Double = douA * Spi_bar
            Dim bar3douN As Double = 0
            Dim mnBan1douN As Double = 0
            Dim kan1douN As Double = 0

            If InStr(1, Cj_hps_jtl, "d") > 1 Then
                ' The number before "d" in Cj_hps_jtl is multiplied by mas, which Get_Mas_Bar_kei
                ' fills from the diameter. This gives a length-based allowance.
                bar3douN = Val(Mid(Cj_hps_jtl, 1, InStr(1, Cj_hps_jtl, "d") - 1)) * mas
            End If

            '角なので　重ね数の確認テキスト 利用せず　2019/02/02　12:00 提案による 

            If In_cc_Flg = False Then
                If InStr(1, Cj_hps_jtl2, "角") > 1 Then
                    '本数を求める
                    Dim mnBa1Cou As Integer = Val(Mid(Cj_hps_jtl2, 1, InStr(1, Cj_hps_jtl2, "角") - 1))
                    If mnBa1Cou > 0 Then
                        Dim tyu As Boolean = False
                        Dim bala As Double = 0

                        ' tyu is True for an odd count. For example, 3 / 2 = 1.5 leaves a
                        ' fraction, while 4 / 2 = 2 does not.
                        bala = mnBa1Cou / 2
                        If (bala - Int(bala)) > 0 Then
                            tyu = True
                        End If

                        If mnBa1Cou / 2 <> 0 Then
                            If mnBa1Cou = 1 Then
                                ' For rectangular spirals, the number before "角" sets the per-tier
                                ' length. 1 gives the longer side, 2 gives lx + ly, odd counts
                                ' from 3 give lx × (n - 1) + ly × (n - 2) (so 3 gives 2lx + ly),
                                ' and even counts give (lx + ly) × (n - 2) (so 4 gives 2lx + 2ly).
                                mnBan1douN = Math.Max(In_lx, In_ly)

                            ElseIf mnBa1Cou = 2 Then
                                mnBan1douN = In_lx * 1 + In_ly * 1

                            ElseIf mnBa1Cou >= 3 Then
                                If tyu Then
                                    mnBan1douN = (In_lx * (mnBa1Cou - 1) + In_ly * (mnBa1Cou - 2))
                                Else
                                    mnBan1douN = (In_lx * (mnBa1Cou - 2) + In_ly * (mnBa1Cou - 2))
                                End If
                            End If
                        End If
                    End If
                End If
            End If
            ' The larger of the diameter-based allowance and the shape-based allowance is used per
            ' tier. Round spirals only ever have the diameter-based one.
            kan1douN = Math.Max(bar3douN, mnBan1douN)

            '巻き長さ
            If InStr(1, Cj_hps_kak, "巻") > 1 Then
                ' The number before "巻" in Cj_hps_kak is passed to Pit2Hon together with the turn
                ' count.
                yaBa1Cou = Val(Mid(Cj_hps_kak, 1, InStr(1, Cj_hps_kak, "巻") - 1))
            End If

            Dim sp_honS As Integer = 0
            Dim Spi_honNum As Double = 0
            '本数が1線でなければ本数＊筋径全長
            If yaBa1Cou > 0 Then
                ' A result of two or less gives no tier allowance, because Spi_honNum stays 0.
                sp_honS = Pit2Hon(yaBa1Cou, Val(In_nz)) - 2 '両端付け延長があるため基数-2	

                If sp_honS > 0 Then
                    Spi_honNum = kan1douN * sp_honS
                End If
            End If


            Dim spi_bar_nz As Double = 0
            ' The helix length for all turns is the per-turn length times In_nz.
            spi_bar_nz = Spi_bar * In_nz

            ksy = "  " & FixStr("ｽﾊﾟｲﾗﾙ" & In_kom, 8) & " " & FixStr(In_kei, 8) & " " & FixStr(In_Bkyo, 6) & ":"
            ksy = ksy & "(  " & RSet(Format(douN, "0.00"), 5) & " +" & RSet(Format(spi_bar_nz, "0.00"), 7) & " +" & RSet(Format(douN, "0.00"), 7) & " +" & RSet(Format(Spi_honNum, "0.00"), 7) & " )"
            ' The printed terms follow this same order: start extra turns, helix, end extra turns,
            ' tier allowance. The sum goes through Trim_Keta with two digits before the
            ' multiplier, as in the other branches.
            nna = douN + spi_bar_nz + douN + Spi_honNum
            nns_work = Format(Trim_Keta(nna, 2), "0.00")
            nns = Format(Val(nns_work) * Val(In_bai), "0.00")
            ksy = ksy & "       *" & RSet(In_bai, 3) & " =" & RSet(nns, 8) & " m"

            Output_Line(ksy)	'out

            Syuukei_Bui = "鉄筋"
            zairyou = "m"
            komentaku = "2"
            Bikou = "鉄筋数量"

            Out_Bui_Syuukei(In_sou, In_bui, Syuukei_Bui, kousyu, In_Bkyo, In_kei, Spi_bar_kbn, zairyou, nns, komentaku, Bikou)	'Rcch-add 18 05 23

            ' Straight ties inside a spiral are counted like in the welded case: nx - 2 and ny - 2
            ' pieces per set.
            If In_nx > 2 Or In_ny > 2 Then
                ksy = "  " & FixStr(In_kom, 8) & " " & FixStr(In_kei, 8) & " " & FixStr(In_Bkyo, 6) & ":"
                ksy = ksy & "(  " & RSet(tex, 5) & " *" & RSet(Val(nix) - 2, 2) & "      +" & RSet(tey, 5) & " *" & RSet(Val(niy) - 2, 2) & "        ) *" & RSet(bar, 4)
                nna = (Val(tex) * (Val(nix) - 2) + Val(tey) * (Val(niy) - 2)) * Val(bar)
                nns_work = Format(Trim_Keta(nna, 2), "0.00")
                nns = Format(Val(nns_work) * Val(In_bai), "0.00")
                ksy = ksy & " *" & RSet(In_bai, 3) & " =" & RSet(nns, 8) & " m"
                kousyu = "異形鉄筋"
                ' With "含めない" the ties leave the spiral category and also lose the shape label.
                ' Otherwise they are filed as "ｽﾊﾟｲﾗﾙ筋" with the round or rectangular label.
                If InStr(1, Cj_hop_nak2, "含めない") Then
                    If (Mid(In_kei, 1, 1) = "S") Or (Mid(In_kei, 1, 1) = "U") Then
                        kousyu = "高強度筋"
                    End If
                    Spi_bar_kbn = ""
                Else
                    kousyu = "ｽﾊﾟｲﾗﾙ筋"
                End If
                Output_Line(ksy)	'out

                Syuukei_Bui = "鉄筋"
                zairyou = "m"
                komentaku = "2"
                Bikou = "鉄筋数量"

                Out_Bui_Syuukei(In_sou, In_bui, Syuukei_Bui, kousyu, In_Bkyo, In_kei, Spi_bar_kbn, zairyou, nns, komentaku, Bikou)	'Rcch-add 18 05 23
            End If


        Else

            ' Ordinary round hoop: one circle plus straight ties for each direction that has more
            ' than two bars. The tie counts shown on the line come from nix and niy, which are
            ' overwritten here with nx - 2 and ny - 2.
            If In_cc_Flg = True Then

                ksy = "  " & FixStr(In_kom, 8) & " " & FixStr(In_kei, 8) & " " & FixStr(In_Bkyo, 6) & ":"
                ksy = ksy & "(  " & RSet(tex, 5) & " *3.14"
                If In_nx > 2 Then
                    nix = Format(In_nx - 2, "0")
                    ksy = ksy & " +" & RSet(tex, 5) & "*" & RSet(nix, 2)
                Else
                    ksy = ksy & RSet(" ", 10)
                End If
                If In_ny > 2 Then
                    niy = Format(In_ny - 2, "0")
                    ksy = ksy & " +" & RSet(tex, 5) & "*" & RSet(niy, 2)
                Else
                    ksy = ksy & RSet(" ", 10)
                End If


                ksy = ksy & "  ) *" & RSet(bar, 4)
                ' The formula uses tey for the second tie term, while the printed line shows tex.
                ' The two are equal here because In_ly was set to In_lx earlier. Example: 0.60
                ' with 4 × 2 bars and 10 sets gives (1.884 + 1.20 + 0) × 10 = 30.84.
                nna = (Val(tex) * 3.14 + (In_nx - 2) * tex + (In_ny - 2) * tey) * Val(bar)
                nns_work = Format(Trim_Keta(nna, 2), "0.00")
                nns = Format(Val(nns_work) * Val(In_bai), "0.00")
                ksy = ksy & " *" & RSet(In_bai, 3) & " =" & RSet(nns, 8) & " m"
                If (Mid(In_kei, 1, 1) = "S") Or (Mid(In_kei, 1, 1) = "U") Then
                    kousyu = "高強度筋"
                End If
                Output_Line(ksy)	'out

                Syuukei_Bui = "鉄筋"
                zairyou = ""
                komentaku = "m"
                Kousyu_Num = "2"
                Bikou = "鉄筋数量"

                Out_Bui_Syuukei(In_sou, In_bui, Syuukei_Bui, kousyu, In_Bkyo, In_kei, zairyou, komentaku, nns, Kousyu_Num, Bikou)

            Else


                ' Ordinary rectangular hoop with "□": the same nested-loop layout as the welded
                ' case, but printed without the "溶接" prefix and filed under the plain work type.
                If InStr(1, Cj_hop_nak, "□") Then
                    Dim nnix As Integer = In_nx
                    Dim nniy As Integer = In_ny

                    ksy = "  " & FixStr(In_kom, 8) & " " & FixStr(In_kei, 8) & " " & FixStr(In_Bkyo, 6) & ":"
                    ksy = ksy & "(  " & RSet(tex, 5) & " *" & RSet(2, 2) & "      +" & RSet(tey, 5) & " *" & RSet(2, 2) & "        ) *" & RSet(bar, 4)
                    nna = (Val(tex) * 2 + Val(tey) * 2) * Val(bar)
                    nns_work = Format(Trim_Keta(nna, 2), "0.00")
                    nns = Format(Val(nns_work) * Val(In_bai), "0.00")
                    ksy = ksy & " *" & RSet(In_bai, 3) & " =" & RSet(nns, 8) & " m"
                    If (Mid(In_kei, 1, 1) = "S") Or (Mid(In_kei, 1, 1) = "U") Then
                        kousyu = "高強度筋"
                    End If
                    Output_Line(ksy)	'out

                    Syuukei_Bui = "鉄筋"
                    zairyou = ""
                    komentaku = "m"
                    Kousyu_Num = "2"
                    Bikou = "鉄筋数量"

                    Out_Bui_Syuukei(In_sou, In_bui, Syuukei_Bui, kousyu, In_Bkyo, In_kei, zairyou, komentaku, nns, Kousyu_Num, Bikou)	'Rcch-add18 05 23
                    nnix = nnix - 2
                    nniy = nniy - 2
                    ' Example: 4 × 4 bars give one loop per direction (4 / 2 - 1). Both leftover
                    ' counts then drop to 0, so the straight-tie line is skipped.
                    Dim bar_kanY As Integer = Int(In_nx / 2) - 1
                    Dim bar_kanX As Integer = Int(In_ny / 2) - 1
                    Dim i As Integer

                    If bar_kanY > 0 Then
                        For i = 1 To bar_kanY
                            Dim kan_pit As Double = Trim_Keta(In_ly / (In_nx - 1), 2)
                            Dim tegire As Double = In_ly - (i * 2) * kan_pit

                            ksy = "  " & FixStr(In_kom, 8) & " " & FixStr(In_kei, 8) & " " & FixStr(In_Bkyo, 6) & ":"
                            ksy = ksy & "(  " & RSet(tex, 5) & " *" & RSet(2, 2) & "      +" & RSet(Format(tegire, "0.00"), 5) & " *" & RSet(2, 2) & "        ) *" & RSet(bar, 4)

                            nna = (Val(tex) * 2 + tegire * 2) * Val(bar)
                            nns_work = Format(Trim_Keta(nna, 2), "0.00")
                            nns = Format(Val(nns_work) * Val(In_bai), "0.00")
                            ksy = ksy & " *" & RSet(In_bai, 3) & " =" & RSet(nns, 8) & " m"
                            If (Mid(In_kei, 1, 1) = "S") Or (Mid(In_kei, 1, 1) = "U") Then
                                kousyu = "高強度筋"
                            End If
                            Output_Line(ksy)	'out

                            Syuukei_Bui = "鉄筋"
                            zairyou = ""
                            komentaku = "m"
                            Kousyu_Num = "2"
                            Bikou = "鉄筋数量"

                            Out_Bui_Syuukei(In_sou, In_bui, Syuukei_Bui, kousyu, In_Bkyo, In_kei, zairyou, komentaku, nns, Kousyu_Num, Bikou)	'Rcch-add18 05 23


                            nnix = nnix - 2
                        Next i
                    End If
                    If bar_kanX > 0 Then
                        For i = 1 To bar_kanX
                            Dim kan_pit As Double = Trim_Keta(In_lx / (In_ny - 1), 2)
                            Dim tegire As Double = In_lx - (i * 2) * kan_pit

                            ksy = "  " & FixStr(In_kom, 8) & " " & FixStr(In_kei, 8) & " " & FixStr(In_Bkyo, 6) & ":"
                            ksy = ksy & "(  " & RSet(Format(tegire, "0.00"), 5) & " *" & RSet(2, 2) & "      +" & RSet(tey, 5) & " *" & RSet(2, 2) & "        ) *" & RSet(bar, 4)
                            nna = (tegire * 2 + Val(tey) * 2) * Val(bar)
                            nns_work = Format(Trim_Keta(nna, 2), "0.00")
                            nns = Format(Val(nns_work) * Val(In_bai), "0.00")
                            ksy = ksy & " *" & RSet(In_bai, 3) & " =" & RSet(nns, 8) & " m"
                            If (Mid(In_kei, 1, 1) = "S") Or (Mid(In_kei, 1, 1) = "U") Then
                                kousyu = "高強度筋"
                            End If
                            Output_Line(ksy)	'out

                            Syuukei_Bui = "鉄筋"
                            zairyou = ""
                            komentaku = "m"
                            Kousyu_Num = "2"
                            Bikou = "鉄筋数量"

                            Out_Bui_Syuukei(In_sou, In_bui, Syuukei_Bui, kousyu, In_Bkyo, In_kei, zairyou, komentaku, nns, Kousyu_Num, Bikou)	'Rc1-ope add 18 05 23

                            nniy = nniy - 2

                        Next i
                    End If

                    ' Only this leftover line passes "m" in the unit column and "2" as the factor
                    ' through the zairyou and komentaku variables. The earlier rows in this branch
                    ' pass them the other way round under different names, but the values land in
                    ' the same columns.
                    If nnix >= 1 Or nniy >= 1 Then

                        ksy = "  " & FixStr(In_kom, 8) & " " & FixStr(In_kei, 8) & " " & FixStr(In_Bkyo, 6) & ":"
                        ksy = ksy & "(  " & RSet(tex, 5) & " *" & RSet(nnix, 2) & "      +" & RSet(tey, 5) & " *" & RSet(nniy, 2) & "        ) *" & RSet(bar, 4)
                        nna = (Val(tex) * nnix + Val(tey) * nniy) * Val(bar)
                        nns_work = Format(Trim_Keta(nna, 2), "0.00")
                        nns = Format(Val(nns_work) * Val(In_bai), "0.00")
                        ksy = ksy & " *" & RSet(In_bai, 3) & " =" & RSet(nns, 8) & " m"
                        If (Mid(In_kei, 1, 1) = "S") Or (Mid(In_kei, 1, 1) = "U") Then
                            kousyu = "高強度筋"
                        End If
                        Output_Line(ksy)	'out

                        Syuukei_Bui = "鉄筋"
                        zairyou = "m"
                        komentaku = "2"
                        Bikou = "鉄筋数量"

                        Out_Bui_Syuukei(In_sou, In_bui, Syuukei_Bui, kousyu, In_Bkyo, In_kei, "", zairyou, nns, komentaku, Bikou)	'Rcch-ope add 18 05 23
                    End If

                Else
                    ' Without "□" the whole hoop counts as straight pieces: (width × nx + depth ×
                    ' ny) × sets. Example: (0.6 × 2 + 0.8 × 2) × 10 = 28.00.
                    ksy = "  " & FixStr(In_kom, 8) & " " & FixStr(In_kei, 8) & " " & FixStr(In_Bkyo, 6) & ":"
                    ksy = ksy & "(  " & RSet(tex, 5) & " *" & RSet(nix, 2) & "      +" & RSet(tey, 5) & " *" & RSet(niy, 2) & "        ) *" & RSet(bar, 4)
                    nna = (Val(tex) * Val(nix) + Val(tey) * Val(niy)) * Val(bar)
                    nns_work = Format(Trim_Keta(nna, 2), "0.00")
                    nns = Format(Val(nns_work) * Val(In_bai), "0.00")
                    ksy = ksy & " *" & RSet(In_bai, 3) & " =" & RSet(nns, 8) & " m"
                    If (Mid(In_kei, 1, 1) = "S") Or (Mid(In_kei, 1, 1) = "U") Then
                        kousyu = "高強度筋"
                    End If
                    Output_Line(ksy)	'out

                    Syuukei_Bui = "鉄筋"
                    zairyou = ""
                    komentaku = "m"
                    Kousyu_Num = "2"
                    Bikou = "鉄筋数量"

                    Out_Bui_Syuukei(In_sou, In_bui, Syuukei_Bui, kousyu, In_Bkyo, In_kei, zairyou, komentaku, nns, Kousyu_Num, Bikou)	'Rcch-ope add 18 05 23
                End If


            End If
        End If

    End Sub

    ''' <summary>
    ''' Same as Bar_Output, with two differences. The joint part is appended whenever the computed
    ''' joint count is positive, even if the joint name is blank. The joint row is skipped only for
    ''' lap joints.
    ''' </summary>
    Public Sub Bar_Output_Gir(In_bui As String, In_sou As String, In_kom As String, In_kei As String, In_Bkyo As String, In_teL As String,
                              In_uci As String, In_teR As String, In_jnL As String, In_barN As Integer,
                              In_jnt_kom As String, In_jnt_kei As String, In_jnt_nnn As Double, In_bai As String)

        If Val(In_barN) <= 0 Then
            Exit Sub
        End If

        If Len(Trim(In_kei)) <= 0 Then
            Exit Sub
        End If
        Dim ksy As String = ""
        Dim teL As String = Format(Val(In_teL), "0.00")
        Dim teR As String = Format(Val(In_teR), "0.00")
        Dim uci As String = Format(Val(In_uci), "0.00")
        Dim jnL As String = Format(Val(In_jnL), "0.00")
        Dim bar As String = Format(In_barN, "0")

        '長さ　U字フックが無いと２回になるのを修正

        ksy = "  " & FixStr(In_kom, 8) & " " & FixStr(In_kei, 8) & " " & FixStr(In_Bkyo, 6) & ":"
        ksy = ksy & "(" & RSet(teL, 7) & " +" & RSet(uci, 7) & " +" & RSet(teR, 7) & " +" & RSet(jnL, 7) & " )" & " *" & RSet(bar, 4)
        Dim nna As Double = (Val(teL) + Val(uci) + Val(jnL) + Val(teR)) * Val(bar)
        Dim ks As String = Format(Trim_Keta(nna, 2), "0.00")
        Dim nnb As String = Format(Val(ks) * Val(In_bai), "0.00")
        ksy = ksy & " *" & RSet(In_bai, 3) & " =" & RSet(nnb, 8) & " m"
        Dim jnt_kom As String = Trim(In_jnt_kom)
        Dim jnt_nns As String = Format(Val(In_jnt_nnn), "0.0")
        Dim jnt_nnv As String = Format(Val(jnt_nns) * Val(bar) * Val(In_bai), "0.0")

        ' Unlike Bar_Output there is no joint-name check, so a positive count alone adds the joint
        ' text.
        If Val(jnt_nnv) > 0 Then
            ksy = ksy & "   " & Trim(In_jnt_kom) & " " & FixStr(In_jnt_kei, 7) & ":" & RSet(jnt_nns, 5) & " *" & RSet(bar, 4)
            ksy = ksy & " *" & RSet(In_bai, 3) & " =" & RSet(jnt_nnv, 5) & " か所"	'継手はnnv　継手本数
        End If


        Output_Line(ksy)	'out
        Dim Syuukei_Bui As String = "鉄筋"
        Dim Kousyu As String = "異形鉄筋"
        Dim zairyou As String = ""
        Dim tani As String = "m"
        Dim komentaku As String = "2"
        Dim bikou As String = "鉄筋数量"

        Out_Bui_Syuukei(In_sou, In_bui, Syuukei_Bui, Kousyu, In_Bkyo, In_kei, zairyou, tani, nnb, komentaku, bikou)

        ' Only a name containing "重ね" stops here. A blank name with a positive count still
        ' produces a joint row.
        If InStr(1, In_jnt_kom, "重ね") Then	'add 19/02/02　重ねは集計行作らない
            Exit Sub
        End If
        '継手があるか？
        If Val(jnt_nnv) > 0 Then

            bikou = "鉄筋"
            komentaku = ""
            tani = ""
            zairyou = "か所"
            Kousyu = "1"
            Syuukei_Bui = "鉄筋継手"

            Out_Bui_Syuukei(In_sou, In_bui, bikou, In_jnt_kom, komentaku, In_jnt_kei, tani, zairyou, jnt_nnv, Kousyu, Syuukei_Bui)

        End If
    End Sub

    ''' <summary>
    ''' Prints stirrup lengths for a beam entry, together with joint counts when In_jnt names a
    ''' mechanical ("機械") or pressure-welded ("圧接") joint. It returns without output when the set
    ''' count is zero or negative or the diameter is blank. The layout follows Bar_Output_hoop, but
    ''' the nested loops run in one direction only.
    ''' </summary>
    Public Sub Bar_Output_stp(In_bui As String, In_sou As String, In_kom As String, In_kei As String, In_Bkyo As String, In_Typ As String,
                              In_nx As Integer, In_ny As Integer, In_nz As Integer,
                              In_lx As Double, In_ly As Double, In_nak As String, In_jnt As String, In_bai As String)

        If Val(In_nz) <= 0 Then
            Exit Sub
        End If

        If Len(Trim(In_kei)) <= 0 Then
            Exit Sub
        End If

        Dim ksy As String = ""
        Dim tex As String = Format(In_lx, "0.00")
        Dim tey As String = Format(In_ly, "0.00")
        Dim nix As String = Format(In_nx, "0")
        Dim niy As String = Format(In_ny, "0")
        Dim bar As String = Format(In_nz, "0")
        Dim nns As String = ""
        Dim nnv As String = ""
        Dim kousyu As String = "異形鉄筋"
        Dim zairyou As String = ""
        Dim nno As String = ""
        Dim jnt_nns As String = ""
        Dim kbn As String, nnix As Integer, nniy As Integer, nna As Double, nna_work As String
        Dim bar_kanY As Integer, bar_kanX As Integer, i As Integer, tegire As Double
        Dim Syuukei_Bui As String, Mas_Bui As String, zairyou2 As String, komentaku As String, Kousyu_Num As String, Bikou As String

        ' Welded closed stirrups are always labelled "角型", whatever the shape.
        If InStr(1, In_Typ, "溶接閉鎖") Then
            kbn = ""
            kbn = "角型"

            ' With "□" in In_nak: an outer loop, nested loops across the depth direction, then any
            ' leftover straight pieces.
            If InStr(1, In_nak, "□") Then
                nnix = In_nx
                nniy = In_ny

                ksy = "  " & FixStr("溶接" & In_kom, 8) & " " & FixStr(In_kei, 8) & " " & FixStr(In_Bkyo, 6) & ":"
                ksy = ksy & "(  " & RSet(tex, 5) & " *" & RSet(2, 2) & "      +" & RSet(tey, 5) & " *" & RSet(2, 2) & "        ) *" & RSet(bar, 4)
                nna = (Val(tex) * 2 + Val(tey) * 2) * Val(bar)
                nna_work = Format(Trim_Keta(nna, 2), "0.00")
                nns = Format(Val(nna_work) * Val(In_bai), "0.00")
                ksy = ksy & " *" & RSet(In_bai, 3) & " =" & RSet(nns, 8) & " m"

                jnt_nns = "0"
                ' Each closed loop counts two joints per set. For example, 2.0 × 10 sets ×
                ' multiplier 1 gives "20.0".
                If InStr(1, In_jnt, "機械") Or InStr(1, In_jnt, "圧接") Then
                    nno = Format(2, "0.0")
                    jnt_nns = Format(Val(nno) * Val(bar) * Val(In_bai), "0.0")
                    ksy = ksy & "   " & Trim(In_jnt) & " " & FixStr(In_kei, 7) & ":" & RSet(nno, 5) & " *" & RSet(bar, 4)
                    ksy = ksy & " *" & RSet(In_bai, 3) & " =" & RSet(jnt_nns, 5) & " か所"	'継手はnnv　継手本数
                End If

                Output_Line(ksy)	'out


                Syuukei_Bui = "鉄筋"
                Mas_Bui = "溶接閉鎖筋"
                zairyou2 = "m"
                komentaku = "2"
                Bikou = "鉄筋数量"
                Out_Bui_Syuukei(In_sou, In_bui, Syuukei_Bui, Mas_Bui, In_Bkyo, In_kei, kbn, zairyou2, nns, komentaku, Bikou)

                If Val(jnt_nns) > 0 Then
                    Bikou = "鉄筋"
                    komentaku = ""
                    zairyou2 = ""
                    Mas_Bui = "か所"
                    Kousyu_Num = "1"
                    Syuukei_Bui = "鉄筋継手"
                    Out_Bui_Syuukei(In_sou, In_bui, Bikou, In_jnt, komentaku, In_kei, zairyou2, Mas_Bui, jnt_nns, Kousyu_Num, Syuukei_Bui)
                End If

                nnix = nnix - 2
                nniy = nniy - 2
                ' Loops are counted from In_ny alone (half, rounded down, minus 1). The width
                ' direction always keeps nx - 2 straight pieces for the leftover line.
                bar_kanY = Int(In_ny / 2) - 1
                If bar_kanY > 0 Then
                    For i = 1 To bar_kanY
                        ' Here nna briefly holds the spacing, In_lx divided by (In_ny - 1).
                        ' Example: lx 0.60 with 4 bars gives 0.20, so the single loop is 0.20
                        ' wide, and ny drops to 0 leftover.
                        nna = Trim_Keta(In_lx / (In_ny - 1), 2)
                        tegire = In_lx - (i * 2) * nna

                        ksy = "  " & FixStr("溶接" & In_kom, 8) & " " & FixStr(In_kei, 8) & " " & FixStr(In_Bkyo, 6) & ":"
                        ksy = ksy & "(  " & RSet(Format(tegire, "0.00"), 5) & " *" & RSet(2, 2) & "      +" & RSet(tey, 5) & " *" & RSet(2, 2) & "        ) *" & RSet(bar, 4)
                        nna = (tegire * 2 + Val(tey) * 2) * Val(bar)
                        nna_work = Format(Trim_Keta(nna, 2), "0.00")
                        nns = Format(Val(nna_work) * Val(In_bai), "0.00")
                        ksy = ksy & " *" & RSet(In_bai, 3) & " =" & RSet(nns, 8) & " m"

                        jnt_nns = "0"
                        If InStr(1, In_jnt, "機械") Or InStr(1, In_jnt, "圧接") Then
                            nno = Format(2, "0.0")
                            jnt_nns = Format(Val(nno) * Val(bar) * Val(In_bai), "0.0")
                            ksy = ksy & "   " & Trim(In_jnt) & " " & FixStr(In_kei, 7) & ":" & RSet(nno, 5) & " *" & RSet(bar, 4)
                            ksy = ksy & " *" & RSet(In_bai, 3) & " =" & RSet(jnt_nns, 5) & " か所"	'継手はnnv　継手本数
                        End If


                        Output_Line(ksy)	'out

                        Syuukei_Bui = "鉄筋"
                        Mas_Bui = "溶接閉鎖筋"
                        zairyou2 = "m"
                        komentaku = "2"
                        Bikou = "鉄筋数量"
                        Out_Bui_Syuukei(In_sou, In_bui, Syuukei_Bui, Mas_Bui, In_Bkyo, In_kei, kbn, zairyou2, nns, komentaku, Bikou)

                        If Val(jnt_nns) > 0 Then
                            Bikou = "鉄筋"
                            komentaku = ""
                            zairyou2 = ""
                            Mas_Bui = "か所"
                            Kousyu_Num = "1"
                            Syuukei_Bui = "鉄筋継手"
                            Out_Bui_Syuukei(In_sou, In_bui, Bikou, In_jnt, komentaku, In_kei, zairyou2, Mas_Bui, jnt_nns, Kousyu_Num, Syuukei_Bui)
                        End If

                        nniy = nniy - 2
                    Next i
                End If
                ' The leftover line needs a remaining count in the depth direction. It then also
                ' prints width × (nx - 2).
                If nniy >= 1 Then
                    ksy = "  " & FixStr(In_kom, 8) & " " & FixStr(In_kei, 8) & " " & FixStr(In_Bkyo, 6) & ":"
                    ksy = ksy & "(  " & RSet(tex, 5) & " *" & RSet(nnix, 2) & "      +" & RSet(tey, 5) & " *" & RSet(nniy, 2) & "        ) *" & RSet(bar, 4)
                    nna = (Val(tex) * nnix + Val(tey) * nniy) * Val(bar)
                    nna_work = Format(Trim_Keta(nna, 2), "0.00")
                    nns = Format(Val(nna_work) * Val(In_bai), "0.00")
                    ksy = ksy & " *" & RSet(In_bai, 3) & " =" & RSet(nns, 8) & " m"
                    kousyu = "異形鉄筋"
                    If Mid(In_kei, 1, 1) = "S" Or Mid(In_kei, 1, 1) = "U" Then
                        kousyu = "高強度筋"
                    End If

                    jnt_nns = "0"
                    If InStr(1, In_jnt, "機械") Or InStr(1, In_jnt, "圧接") Then
                        ' Leftover straight pieces count one joint each instead of two.
                        nno = Format(1, "0.0")
                        jnt_nns = Format(Val(nno) * Val(bar) * Val(In_bai), "0.0")
                        ksy = ksy & "   " & Trim(In_jnt) & " " & FixStr(In_kei, 7) & ":" & RSet(nno, 5) & " *" & RSet(bar, 4)
                        ksy = ksy & " *" & RSet(In_bai, 3) & " =" & RSet(jnt_nns, 5) & " か所"	'継手はnnv　継手本数
                    End If

                    Output_Line(ksy)	'out
                    Syuukei_Bui = "鉄筋"
                    zairyou2 = "m"
                    komentaku = "2"
                    Bikou = "鉄筋数量"
                    Out_Bui_Syuukei(In_sou, In_bui, Syuukei_Bui, kousyu, In_Bkyo, In_kei, zairyou, zairyou2, nns, komentaku, Bikou)

                    If Val(jnt_nns) > 0 Then
                        Bikou = "鉄筋"
                        komentaku = ""
                        zairyou2 = ""
                        Mas_Bui = "か所"
                        Kousyu_Num = "1"
                        Syuukei_Bui = "鉄筋継手"
                        Out_Bui_Syuukei(In_sou, In_bui, Bikou, In_jnt, komentaku, In_kei, zairyou2, Mas_Bui, jnt_nns, Kousyu_Num, Syuukei_Bui)
                    End If

                End If
            Else		'異形として扱う 3/8/2018 11:07:25 AM
                ' Welded stirrups without "□" get an outer loop with two joints, then straight
                ' pieces with two joints when In_ny exceeds two.
                ksy = "  " & FixStr("溶接" & In_kom, 8) & " " & FixStr(In_kei, 8) & " " & FixStr(In_Bkyo, 6) & ":"
                ksy = ksy & "(  " & RSet(tex, 5) & " *" & RSet("2", 2) & "      +" & RSet(tey, 5) & " *" & RSet("2", 2) & "        ) *" & RSet(bar, 4)
                nna = (Val(tex) * 2 + Val(tey) * 2) * Val(bar)
                nna_work = Format(Trim_Keta(nna, 2), "0.00")
                nns = Format(Val(nna_work) * Val(In_bai), "0.00")
                ksy = ksy & " *" & RSet(In_bai, 3) & " =" & RSet(nns, 8) & " m"

                jnt_nns = "0"
                If InStr(1, In_jnt, "機械") Or InStr(1, In_jnt, "圧接") Then
                    nno = Format(2, "0.0")
                    jnt_nns = Format(Val(nno) * Val(bar) * Val(In_bai), "0.0")
                    ksy = ksy & "   " & Trim(In_jnt) & " " & FixStr(In_kei, 7) & ":" & RSet(nno, 5) & " *" & RSet(bar, 4)
                    ksy = ksy & " *" & RSet(In_bai, 3) & " =" & RSet(jnt_nns, 5) & " か所"
                End If

                Output_Line(ksy)	'out

                Syuukei_Bui = "鉄筋"
                Mas_Bui = "溶接閉鎖筋"
                zairyou2 = "m"
                komentaku = "2"
                Bikou = "鉄筋数量"
                Out_Bui_Syuukei(In_sou, In_bui, Syuukei_Bui, Mas_Bui, In_Bkyo, In_kei, kbn, zairyou2, nns, komentaku, Bikou)

                If Val(jnt_nns) > 0 Then
                    Bikou = "鉄筋"
                    komentaku = ""
                    zairyou2 = ""
                    Mas_Bui = "か所"
                    Kousyu_Num = "1"
                    Syuukei_Bui = "鉄筋継手"
                    Out_Bui_Syuukei(In_sou, In_bui, Bikou, In_jnt, komentaku, In_kei, zairyou2, Mas_Bui, jnt_nns, Kousyu_Num, Syuukei_Bui)
                End If

                ' The straight pieces are width × (nx - 2) + depth × (ny - 2) per set.
                If In_ny > 2 Then

                    ksy = "  " & FixStr(In_kom, 8) & " " & FixStr(In_kei, 8) & " " & FixStr(In_Bkyo, 6) & ":"
                    ksy = ksy & "(  " & RSet(tex, 5) & " *" & RSet(Val(nix) - 2, 2) & "      +" & RSet(tey, 5) & " *" & RSet(Val(niy) - 2, 2) & "        ) *" & RSet(bar, 4)
                    nna = (Val(tex) * (Val(nix) - 2) + Val(tey) * (Val(niy) - 2)) * Val(bar)
                    nna_work = Format(Trim_Keta(nna, 2), "0.00")
                    nns = Format(Val(nna_work) * Val(In_bai), "0.00")

                    ksy = ksy & " *" & RSet(In_bai, 3) & " =" & RSet(nns, 8) & " m"
                    kousyu = "異形鉄筋"
                    If (Mid(In_kei, 1, 1) = "S") Or (Mid(In_kei, 1, 1) = "U") Then
                        kousyu = "高強度筋"
                    End If
                    jnt_nns = "0"
                    If InStr(1, In_jnt, "機械") Or InStr(1, In_jnt, "圧接") Then
                        nno = Format(2, "0.0")
                        jnt_nns = Format(Val(nno) * Val(bar) * Val(In_bai), "0.0")
                        ksy = ksy & "   " & Trim(In_jnt) & " " & FixStr(In_kei, 7) & ":" & RSet(nno, 5) & " *" & RSet(bar, 4)
                        ksy = ksy & " *" & RSet(In_bai, 3) & " =" & RSet(jnt_nns, 5) & " か所"	'継手はnnv　継手本数
                    End If

                    Output_Line(ksy)	'out
                    Syuukei_Bui = "鉄筋"
                    zairyou2 = "m"
                    komentaku = "2"
                    Bikou = "鉄筋数量"
                    Out_Bui_Syuukei(In_sou, In_bui, Syuukei_Bui, kousyu, In_Bkyo, In_kei, zairyou, zairyou2, nns, komentaku, Bikou)



                    If Val(jnt_nns) > 0 Then
                        Bikou = "鉄筋"
                        komentaku = ""
                        zairyou2 = ""
                        Mas_Bui = "か所"
                        Kousyu_Num = "1"
                        Syuukei_Bui = "鉄筋継手"
                        Out_Bui_Syuukei(In_sou, In_bui, Bikou, In_jnt, komentaku, In_kei, zairyou2, Mas_Bui, jnt_nns, Kousyu_Num, Syuukei_Bui)
                    End If

                End If

            End If

        Else		'###########################################################################################################

            ' Ordinary stirrups with "□": an outer loop, nested loops counted from In_ny with a
            ' width that shrinks per loop, and leftover pieces. Each piece is filed as "異形鉄筋", or
            ' as "高強度筋" for "S" or "U" diameters.
            If InStr(1, In_nak, "□") Then
                nnix = In_nx
                nniy = In_ny

                ksy = "  " & FixStr(In_kom, 8) & " " & FixStr(In_kei, 8) & " " & FixStr(In_Bkyo, 6) & ":"
                ksy = ksy & "(  " & RSet(tex, 5) & " *" & RSet(2, 2) & "      +" & RSet(tey, 5) & " *" & RSet(2, 2) & "        ) *" & RSet(bar, 4)
                nna = (Val(tex) * 2 + Val(tey) * 2) * Val(bar)
                nna_work = Format(Trim_Keta(nna, 2), "0.00")
                nns = Format(Val(nna_work) * Val(In_bai), "0.00")
                ksy = ksy & " *" & RSet(In_bai, 3) & " =" & RSet(nns, 8) & " m"

                If (Mid(In_kei, 1, 1) = "S") Or (Mid(In_kei, 1, 1) = "U") Then
                    kousyu = "高強度筋"
                End If

                jnt_nns = "0"
                If InStr(1, In_jnt, "機械") Or InStr(1, In_jnt, "圧接") Then
                    nno = Format(2, "0.0")
                    jnt_nns = Format(Val(nno) * Val(bar) * Val(In_bai), "0.0")
                    ksy = ksy & "   " & Trim(In_jnt) & " " & FixStr(In_kei, 7) & ":" & RSet(nno, 5) & " *" & RSet(bar, 4)
                    ksy = ksy & " *" & RSet(In_bai, 3) & " =" & RSet(jnt_nns, 5) & " か所"	'継手はnnv　継手本数
                End If

                Output_Line(ksy)	'out

                Syuukei_Bui = "鉄筋"
                zairyou = ""
                komentaku = "m"
                Kousyu_Num = "2"
                Bikou = "鉄筋数量"

                Out_Bui_Syuukei(In_sou, In_bui, Syuukei_Bui, kousyu, In_Bkyo, In_kei, zairyou, komentaku, nns, Kousyu_Num, Bikou)

                If Val(jnt_nns) > 0 Then
                    Bikou = "鉄筋"
                    komentaku = ""
                    zairyou = ""
                    kbn = "か所"
                    Kousyu_Num = "1"
                    Syuukei_Bui = "鉄筋継手"
                    Out_Bui_Syuukei(In_sou, In_bui, Bikou, In_jnt, komentaku, In_kei, zairyou, kbn, jnt_nns, Kousyu_Num, Syuukei_Bui)
                End If

                nnix = nnix - 2
                nniy = nniy - 2

                ' Only the bar_kanX count drives the loop below. Example: 6 depth bars give 2
                ' loops, and the depth leftover ends at 6 - 2 - 4 = 0.
                bar_kanY = Int(In_nx / 2) - 1
                bar_kanX = Int(In_ny / 2) - 1

                If bar_kanX > 0 Then
                    For i = 1 To bar_kanX
                        nna = Trim_Keta(In_lx / (In_ny - 1), 2)
                        tegire = In_lx - (i * 2) * nna

                        ksy = "  " & FixStr(In_kom, 8) & " " & FixStr(In_kei, 8) & " " & FixStr(In_Bkyo, 6) & ":"
                        ksy = ksy & "(  " & RSet(Format(tegire, "0.00"), 5) & " *" & RSet(2, 2) & "      +" & RSet(tey, 5) & " *" & RSet(2, 2) & "        ) *" & RSet(bar, 4)
                        nna = (tegire * 2 + Val(tey) * 2) * Val(bar)
                        nna_work = Format(Trim_Keta(nna, 2), "0.00")
                        nns = Format(Val(nna_work) * Val(In_bai), "0.00")
                        ksy = ksy & " *" & RSet(In_bai, 3) & " =" & RSet(nns, 8) & " m"

                        If (Mid(In_kei, 1, 1) = "S") Or (Mid(In_kei, 1, 1) = "U") Then
                            kousyu = "高強度筋"
                        End If

                        jnt_nns = "0"
                        If InStr(1, In_jnt, "機械") Or InStr(1, In_jnt, "圧接") Then
                            nno = Format(2, "0.0")
                            jnt_nns = Format(Val(nno) * Val(bar) * Val(In_bai), "0.0")
                            ksy = ksy & "   " & Trim(In_jnt) & " " & FixStr(In_kei, 7) & ":" & RSet(nno, 5) & " *" & RSet(bar, 4)
                            ksy = ksy & " *" & RSet(In_bai, 3) & " =" & RSet(jnt_nns, 5) & " か所"	'継手はnnv　継手本数
                        End If

                        Output_Line(ksy)	'out

                        Syuukei_Bui = "鉄筋"
                        zairyou = ""
                        komentaku = "m"
                        Kousyu_Num = "2"
                        Bikou = "鉄筋数量"

                        Out_Bui_Syuukei(In_sou, In_bui, Syuukei_Bui, kousyu, In_Bkyo, In_kei, zairyou, komentaku, nns, Kousyu_Num, Bikou)
                        If Val(jnt_nns) > 0 Then
                            Bikou = "鉄筋"
                            komentaku = ""
                            zairyou = ""
                            kbn = "か所"
                            Kousyu_Num = "1"
                            Syuukei_Bui = "鉄筋継手"
                            Out_Bui_Syuukei(In_sou, In_bui, Bikou, In_jnt, komentaku, In_kei, zairyou, kbn, jnt_nns, Kousyu_Num, Syuukei_Bui)
                        End If
                        nniy = nniy - 2
                    Next i
                End If
                ' The leftover line again depends only on the depth count. Its joints count one
                ' per piece.
                If nniy >= 1 Then

                    ksy = "  " & FixStr(In_kom, 8) & " " & FixStr(In_kei, 8) & " " & FixStr(In_Bkyo, 6) & ":"
                    ksy = ksy & "(  " & RSet(tex, 5) & " *" & RSet(nnix, 2) & "      +" & RSet(tey, 5) & " *" & RSet(nniy, 2) & "        ) *" & RSet(bar, 4)
                    nna = (Val(tex) * nnix + Val(tey) * nniy) * Val(bar)
                    nna_work = Format(Trim_Keta(nna, 2), "0.00")
                    nns = Format(Val(nna_work) * Val(In_bai), "0.00")
                    ksy = ksy & " *" & RSet(In_bai, 3) & " =" & RSet(nns, 8) & " m"
                    If (Mid(In_kei, 1, 1) = "S") Or (Mid(In_kei, 1, 1) = "U") Then
                        kousyu = "高強度筋"
                    End If

                    jnt_nns = "0"
                    If InStr(1, In_jnt, "機械") Or InStr(1, In_jnt, "圧接") Then
                        nno = Format(1, "0.0")
                        jnt_nns = Format(Val(nno) * Val(bar) * Val(In_bai), "0.0")
                        ksy = ksy & "   " & Trim(In_jnt) & " " & FixStr(In_kei, 7) & ":" & RSet(nno, 5) & " *" & RSet(bar, 4)
                        ksy = ksy & " *" & RSet(In_bai, 3) & " =" & RSet(jnt_nns, 5) & " か所"	'継手はnnv　継手本数
                    End If
                    Output_Line(ksy)	'out


                    Syuukei_Bui = "鉄筋"
                    zairyou = ""
                    komentaku = "m"
                    Kousyu_Num = "2"
                    Bikou = "鉄筋数量"

                    Out_Bui_Syuukei(In_sou, In_bui, Syuukei_Bui, kousyu, In_Bkyo, In_kei, zairyou, komentaku, nns, Kousyu_Num, Bikou)

                    If Val(jnt_nns) > 0 Then
                        Bikou = "鉄筋"
                        komentaku = ""
                        zairyou = ""
                        kbn = "か所"
                        Kousyu_Num = "1"
                        Syuukei_Bui = "鉄筋継手"
                        Out_Bui_Syuukei(In_sou, In_bui, Bikou, In_jnt, komentaku, In_kei, zairyou, kbn, jnt_nns, Kousyu_Num, Syuukei_Bui)
                    End If

                End If
            Else		'異形として扱う 3/8/2018 11:02:01 AM

                ' Ordinary stirrups without "□" are all straight: (width × nx + depth × ny) ×
                ' sets.
                ksy = "  " & FixStr(In_kom, 8) & " " & FixStr(In_kei, 8) & " " & FixStr(In_Bkyo, 6) & ":"
                ksy = ksy & "(  " & RSet(tex, 5) & " *" & RSet(nix, 2) & "      +" & RSet(tey, 5) & " *" & RSet(niy, 2) & "        ) *" & RSet(bar, 4)
                nna = (Val(tex) * Val(nix) + Val(tey) * Val(niy)) * Val(bar)
                nna_work = Format(Trim_Keta(nna, 2), "0.00")
                nns = Format(Val(nna_work) * Val(In_bai), "0.00")
                ksy = ksy & " *" & RSet(In_bai, 3) & " =" & RSet(nns, 8) & " m"
                If (Mid(In_kei, 1, 1) = "S") Or (Mid(In_kei, 1, 1) = "U") Then
                    kousyu = "高強度筋"
                End If

                jnt_nns = "0"
                If InStr(1, In_jnt, "機械") Or InStr(1, In_jnt, "圧接") Then
                    ' In this case the joint count per set equals the number of depth bars. For
                    ' example, 2 × 20 sets × 1 gives "40.0".
                    nno = Format(Val(niy), "0.0")
                    jnt_nns = Format(Val(nno) * Val(bar) * Val(In_bai), "0.0")
                    ksy = ksy & "   " & Trim(In_jnt) & " " & FixStr(In_kei, 7) & ":" & RSet(nno, 5) & " *" & RSet(bar, 4)
                    ksy = ksy & " *" & RSet(In_bai, 3) & " =" & RSet(jnt_nns, 5) & " か所"	'継手はnnv　継手本数
                End If

                Output_Line(ksy)	'out

                Syuukei_Bui = "鉄筋"
                zairyou = ""
                komentaku = "m"
                Kousyu_Num = "2"
                Bikou = "鉄筋数量"

                Out_Bui_Syuukei(In_sou, In_bui, Syuukei_Bui, kousyu, In_Bkyo, In_kei, zairyou, komentaku, nns, Kousyu_Num, Bikou)

                If Val(jnt_nns) > 0 Then
                    Bikou = "鉄筋"
                    komentaku = ""
                    zairyou = ""
                    kbn = "か所"
                    Kousyu_Num = "1"
                    Syuukei_Bui = "鉄筋継手"
                    Out_Bui_Syuukei(In_sou, In_bui, Bikou, In_jnt, komentaku, In_kei, zairyou, kbn, jnt_nns, Kousyu_Num, Syuukei_Bui)
                End If

            End If
        End If

    End Sub

    '---------------------------------------------------------------------------------
    '機能：材料集計キー1項目追加
    Public Sub Out_Bui_Syuukei(ByRef In_sou As String, ByRef In_bui As String, ByRef In_ksy As String, ByRef In_kou As String, ByRef In_zai As String, ByRef In_te1 As String, ByRef In_te2 As String, ByRef In_tan As String, ByRef In_kek As String, ByRef In_ket As String, ByRef In_bik As String)

        ' Joins the eleven arguments, in parameter order, into one row separated by Ele_k and
        ' writes it to file 102. Callers fill the columns by position, so the names of their local
        ' variables do not always match the column they land in.
        Dim ksy_b As String = ""

        ' The first field has no leading separator. Every later field is prefixed with Ele_k, so
        ' an empty argument still keeps its column.
        ksy_b = In_sou				'層
        ksy_b = ksy_b & Ele_k & In_bui			'部位
        ksy_b = ksy_b & Ele_k & In_ksy			'記号
        ksy_b = ksy_b & Ele_k & In_kou			'工種
        ksy_b = ksy_b & Ele_k & In_zai			'材料
        ksy_b = ksy_b & Ele_k & In_te1			'径
        ksy_b = ksy_b & Ele_k & In_te2			'仕上
        ksy_b = ksy_b & Ele_k & In_tan			'単位
        ksy_b = ksy_b & Ele_k & In_kek			'数量
        ksy_b = ksy_b & Ele_k & In_ket			'係数
        ksy_b = ksy_b & Ele_k & In_bik			'備考

        '14 01 15 鉄筋数量のCSV出力追加
        If InStr(1, In_bik, "鉄筋数量") And Module_Calc_Rc_Ichiren.Src_Flg Then
            ' A twelfth field, "SRC", is added only when the remark contains "鉄筋数量" and
            ' Module_Calc_Rc_Ichiren.Src_Flg is set, so rows can have eleven or twelve fields.
            ksy_b = ksy_b & Ele_k & "SRC"
        End If

        '20180511####################################################################################
        PrintLine(102, ksy_b)
        ' Set after every row, to mark that at least one summary row has been written.
        keisen_Flg = True
    End Sub

    '17 01 17　############################################################################
    Public Sub Out_sBui_Syuukei(ByRef In_sou As String, ByRef In_bui As String, ByRef In_mas As String, ByRef In_ksy As String, ByRef In_kou As String, ByRef In_zai As String, ByRef In_te1 As String, ByRef In_te2 As String, ByRef In_tan As String, ByRef In_kek As String, ByRef In_ket As String, ByRef In_bik As String)

        ' Works like Out_Bui_Syuukei, with an extra In_mas field after the part. That gives twelve
        ' fields, and the "SRC" column is never added.
        Dim ksy_b As String = ""

        ksy_b = In_sou				'層
        ksy_b = ksy_b & Ele_k & In_bui			'部位
        ksy_b = ksy_b & Ele_k & In_mas			'マス
        ksy_b = ksy_b & Ele_k & In_ksy			'記号
        ksy_b = ksy_b & Ele_k & In_kou			'工種
        ksy_b = ksy_b & Ele_k & In_zai			'材料
        ksy_b = ksy_b & Ele_k & In_te1			'径
        ksy_b = ksy_b & Ele_k & In_te2			'仕上
        ksy_b = ksy_b & Ele_k & In_tan			'単位
        ksy_b = ksy_b & Ele_k & In_kek			'数量
        ksy_b = ksy_b & Ele_k & In_ket			'係数
        ksy_b = ksy_b & Ele_k & In_bik			'備考



        '20180511####################################################################################
        PrintLine(102, ksy_b)
        keisen_Flg = True
    End Sub

    ''' <summary>
    ''' Replaces each "//" in In_moj with a single space and returns the result in Ret_moj. Example:
    ''' "a//b" gives "a b", and "a///b" gives "a /b" because only the first two slashes pair up.
    ''' </summary>
    Public Sub Change_Dbl_Slash(In_moj As String, ByRef Ret_moj As String)
        Dim kaisuu As Short
        Dim i As Integer
        Dim i_count As Integer
        Dim syo1 As String
        Dim syo2 As String
        Dim res As String

        ' kaisuu caps the work: the check comes before each replacement and i counts from 0, so at
        ' most six occurrences are replaced. Any further "//" stays in the text.
        kaisuu = 5
        Ret_moj = In_moj
        i = 0

        Do
            res = ""
            syo1 = ""
            syo2 = ""

            i_count = InStr(1, Ret_moj, "//")
            ' When the cap is reached the method returns at once. Ret_moj already holds every
            ' replacement made so far.
            If (i > kaisuu) Then
                Exit Sub
            End If

            If (i_count > 0) Then
                ' syo1 is the text before the pair and syo2 the text after both slashes. When the
                ' pair ends the string, syo2 is empty and the result ends in a space.
                syo1 = Mid(Ret_moj, 1, i_count - 1)
                If (i_count < Len(Ret_moj)) Then
                    syo2 = Mid(Ret_moj, i_count + 2)
                Else
                    syo2 = ""
                End If
                Ret_moj = syo1 & " " & syo2
            Else
                Exit Do
            End If
            i = i + 1
        Loop

    End Sub

End Module
