' Turns a typed calculator formula into tokens, checks it, and evaluates it by repeatedly reducing
' groups of tokens. FmArrange replaces built-in names with Z codes, turns variable subscripts into
' X##, and turns numeric literals into Y## placeholders whose values go into Xn from index 101.
' FmCheck validates the space-separated token string and splits it into bracket-free pieces,
' innermost first. FmDFunc, FmDmdm and FmDas then reduce a piece in that order: each reduced group
' becomes a Z## tag whose value is stored in Zn(nz), with nz shared ByRef. FmPickUp's class
' numbers drive every step, and Option Strict Off allows the late-bound calls on the form object.
Option Strict Off
Option Explicit On
Imports System.Math

Module FormulaExe
''1.関数群
#Region "１．関数群"
	''' <summary>
	''' Builds both forms of the formula. The returned string uses the form's Mj names and shows
	''' each constant's literal text. The string stored in tbFormulaTag keeps the Y## placeholders
	''' instead, and Xn(100+n) receives each literal's value.
	''' </summary>
	Function FmArrange(ByRef FormulaA As String, ByRef Xn() As XGFloat) As String
		''   e+,e- → yp,ym に変換する。
		'[ StartCode ]
		Dim Mjs(100) As String
		' Declared as Object, so Mj, NMj and tbFormulaTag are resolved at run time.
		Dim WorkA As Object ' Form

		WorkA = DBigCalculator
		FmArrange = FormulaA

		'０．半角スペースを取り去る(250125)
		'スペースを含む数式の場合、対応がバグるので削除のままとす。
		'１．数値の中にeの文字を含んでいるものを一時的に置き換える。
		FmArrange = Replace(FmArrange, " ", "")

		' Exponent markers are hidden in upper case first so that the "e" in a number such as
		' 1.5e+3 cannot be matched as part of a name. LCase then turns them into yp/ym, which are
		' restored further down.
		FmArrange = Replace(FmArrange, "e+", "YP")
		FmArrange = Replace(FmArrange, "e-", "YM")
		'２．識別のため文字は小文字に統一する。
		FmArrange = LCase(FmArrange)
		' ビルトイン関数への判別コード・表式置き換え （先頭の英字を変換）
		Dim mods As Integer
		Dim mode As Integer
		Dim pointer As Integer
		Dim pscode As Integer ' Power Series code
		' Longer names are replaced first (length 6 down to 1) so that a short name contained in a
		' longer one cannot split it. NMj(mode) must equal the length of Mj(mode), because exactly
		' mods characters are cut out. Codes 13 and 14 are never inserted here.
		For mods = 6 To 1 Step -1
			For mode = 0 To 38
				If Not mode = 13 And Not mode = 14 Then
					If mods = WorkA.NMj(mode) Then
						pointer = 1
						While pointer > 0
							pointer = InStr(pointer, FmArrange, LCase(WorkA.Mj(mode)))
							If pointer = 0 Then
								Exit While  ' 見つからない場合は While Loop を抜ける
							End If
							pscode = mode
							' For example, a name matched at pointer 4 with mode 9 becomes "Z09".
							' The inserted upper-case code cannot match a lower-case name again,
							' and pointer+3 resumes after it.
							FmArrange = Left(FmArrange, pointer - 1) & "Z" & Right("0" & pscode, 2) & Mid(FmArrange, pointer + mods)
							pointer = pointer + 3
						End While
					End If
				End If
			Next
		Next
		'Z05をXnnに置き換え
		Dim i As Integer = 1
		' The subscript of each Z05 code is the text up to the next Z or the end of the string.
		' For example, "Z0512" becomes "X12", while "Z05" directly before another code becomes X00
		' after a warning.
		While Not i = 0
			i = InStr(i, FmArrange, "Z05")
			If i = 0 Then
				Exit While  ' 見つからない場合は While Loop を抜ける
			End If
			mods = InStr(i + 3, FmArrange, "Z")
			If mods = 0 Then mods = Len(FmArrange) + 1
			Dim mojiretu As String = Mid(FmArrange, i + 3, mods - i - 3)
			' Val reads leading digits only. Text that is not digits and is not "0" or "00" is
			' forced to 99 after a warning.
			Dim xnn As Integer = Val(mojiretu)
			If xnn = 0 Then
				If mojiretu = "" Then
					'023 X         → X00と変換
					MsgBox("変数Xnnの添字数が付いていません。X00とします。", MsgBoxStyle.OkOnly, "数式チェック")
				ElseIf Not mojiretu = "0" And Not mojiretu = "00" Then
					'023 XXX       → エラー数値指定だが0と等しくない
					MsgBox("変数Xの添字に数字以外(" & xnn & ")が指定されています。" & vbCr & "X99としますので、数式を確認して下さい。", MsgBoxStyle.OkOnly, "数式チェック")
					xnn = 99
				End If
			End If
			If xnn > 99 Then
				'023 X100以上      → 100以上は X99に
				MsgBox("変数Xの添字が100以上(" & xnn & ")となっています。" & vbCr & "X99としますので、数式を確認して下さい。", MsgBoxStyle.OkOnly, "数式チェック")
				xnn = 99
			End If
			' Right("0" & xnn, 2) pads to two digits: 7 gives "07", and 12 gives "012" and then
			' "12".
			FmArrange = Left(FmArrange, i - 1) & "X" & Right("0" & xnn, 2) & Mid(FmArrange, mods)
			i = i + 1
		End While

		FmArrange = Replace(FmArrange, "yp", "e+")
		FmArrange = Replace(FmArrange, "ym", "e-")

		Dim JJ As Integer = 0
		Dim j As Integer = 0

		' Every run of characters that is not a code is checked. A numeric run becomes the next
		' constant Y##, and any other run is deleted after a warning. The scan ends when Mid
		' returns an empty string past the end.
		While j >= 0
			j = j + 1
			Dim tt As String = Mid(FmArrange, j, 1)
			If tt = "" Then
				Exit While
			End If
			If Not tt = "Z" And Not tt = "X" Then
				Dim posi As Integer = InStr(j, FmArrange, "Z")
				Dim posii As Integer = InStr(j, FmArrange, "X")
				If posi = 0 Then posi = Len(FmArrange) + 1
				If posii = 0 Then posii = Len(FmArrange) + 1
				' The run stops at whichever comes first, the next Z or the next X.
				If posi < posii Then posii = posi '(151129)
				tt = Mid(FmArrange, j, posii - j)

				If IsNumeric(tt) = True Then
					Dim check As String = ""
					' A sign code directly in front of a number is folded into it when the number
					' follows Z36 or starts at position 4. Example: in "Z36Z083Z37", j=7 sees "3",
					' finds Z36 at j-6 and Z08 at j-3, steps back to j=4, and replaces "Z083" by
					' "Y01", with Mjs(1) = "-3".
					If j > 6 Then check = Mid(FmArrange, j - 6, 3)
					If check = "Z36" Or j = 4 Then
						check = Mid(FmArrange, j - 3, 3)
						If check = "Z07" Then
							j = j - 3
							' Z07 is simply removed; the number now starts at the new j, so the
							' replacement below still finds it.
							FmArrange = Left(FmArrange, j - 1) & Replace(FmArrange, check, "", j, 1)
						ElseIf check = "Z08" Then
							'負号は後の数字にくっつける。
							j = j - 3
							tt = "Z08" & tt

						End If
					End If
					JJ = JJ + 1
					' Past 99 constants, every later literal also becomes Y99 and overwrites slot
					' 99, so all of them share the last value.
					If JJ > 99 Then
						MsgBox("定数の数が99個を越えています。" & vbCr & "これ以降は、最後の数値と同じものとなります。", MsgBoxStyle.OkOnly, "数式チェック")
						JJ = 99
					End If
					Dim rr As String = "Y" & Right("0" & JJ, 2)
					' Replace with a start position returns only the text from j onward, so the
					' prefix is re-attached and only the first match is swapped.
					FmArrange = Mid(FmArrange, 1, j - 1) & Replace(FmArrange, tt, rr, j, 1)
					If Left(tt, 3) = "Z08" Then
						tt = "-" & Mid(tt, 4)
					End If
					Mjs(JJ) = tt
					' Constants live at Xn(101)–Xn(199), clear of the X00–X99 variables; XYZ reads
					' Y## from the same offset.
					Xn(JJ + 100) = BaseFunc.MjToSj_C2X(tt)
					' Skips the two digits of the new Y## code; the loop's j+1 moves past them.
					j = j + 2
				Else
					MsgBox("この数式に使えない文字列(" & tt & ")が有ります。" & vbCr & "この文字列を削除しますので数式を確認して下さい。", MsgBoxStyle.OkOnly, "数式チェック")
					' Cuts the rejected run out. The j-1 makes the next pass reread the character
					' that slid into position j.
					FmArrange = Left(FmArrange, j - 1) & Mid(FmArrange, posii)
					j = j - 1
				End If
			Else
				' A Z or X is always followed by two digits, which are skipped here.
				j = j + 2
			End If
		End While
		' Puts a space before every code, so the string starts with a space. Split then yields an
		' empty element 0, and the later functions read tokens from index 1.
		FmArrange = Replace(FmArrange, "Z", " Z")
		FmArrange = Replace(FmArrange, "X", " X")
		FmArrange = Replace(FmArrange, "Y", " Y")

		Do
			' Turns each remaining Z code back into its name from Mj. Replace with count -1
			' changes every copy of that code at once, and the loop stops when no Z is left.
			i = InStr(1, FmArrange, "Z")
			If Not i = 0 Then
				pscode = Val(Mid(FmArrange, i + 1, 2))
				FmArrange = Replace(FmArrange, "Z" & Right("0" & pscode, 2), WorkA.Mj(pscode), 1, -1)
			End If
		Loop While Not i = 0

		' The form receives the placeholder form, while the return value gets the literal text
		' back. Fixed two-digit codes keep Y01 and Y10 from overlapping.
		WorkA.tbFormulaTag = FmArrange
		For mode = 1 To JJ
			FmArrange = Replace(FmArrange, "Y" & Right("0" & mode, 2), Mjs(mode), 1, -1)
		Next mode

	End Function

	''' <summary>
	''' Maps a token to a class number. A token starting with X or Z is class 2 and one starting
	''' with Y is class 1. Other tokens are looked up in Mj(0..38). An empty token stays 10, and an
	''' unknown token also gets 10 after a warning.
	''' </summary>
	Function FmPickUp(ByVal FormulaB As String) As Short
		'[ StartCode ] 
		Dim WorkA As Object = DBigCalculator ' Form
		Dim pickmode As Short
		pickmode = 10  '  空白対策
		If Left(FormulaB, 1) = "X" Or Left(FormulaB, 1) = "Z" Then
			pickmode = 2
		ElseIf Left(FormulaB, 1) = "Y" Then
			pickmode = 1
		Else
			If Not FormulaB = "" Then
				Dim i As Short
				For i = 0 To 38
					If FormulaB = WorkA.Mj(i) Then
						GoTo Found
					End If
				Next
				MsgBox("この電卓計算の数式に " & FormulaB & " は使えません。", MsgBoxStyle.OkOnly, "数式チェック")
				FmPickUp = pickmode
				Exit Function
' i is the matched Mj index. Index 5 falls in none of the ranges below, so it keeps class 10.
Found:
				If i <= 4 Then pickmode = 1
				If i = 6 Then pickmode = 11
				If i = 7 Or i = 8 Then pickmode = 3
				If i >= 9 And i <= 11 Then pickmode = 4
				If i = 12 Then pickmode = 5
				If i >= 13 And i <= 14 Then pickmode = 6
				If i = 15 Then pickmode = 13
				If i >= 16 And i <= 32 Then pickmode = 7
				If i >= 33 And i <= 35 Then pickmode = 12
				If i = 36 Then pickmode = 8
				If i = 37 Then pickmode = 9
				If i = 38 Then pickmode = 10
			End If
		End If
		FmPickUp = pickmode
	End Function

	''' <summary>
	''' Returns 0 on success, 2 for an empty formula, 3 for too many tokens and -1 for any syntax
	''' error, showing only the first error found. On success Formulas(0..Kend-1) hold the bracket
	''' contents, innermost first, and Formulas(Kend) holds the top level.
	''' </summary>
	Function FmCheck(ByVal FormulaC As String, ByRef Formulas() As String, ByRef Kend As Short) As Short
		' ◇エラー文は最初に出る１つのみ.
		Dim pickmode(300) As Short
		Dim FmarkMode As Short
		Dim i As Short
		Dim KK As Short

		Dim ss, LeftFmarkMode, s As Short
		Dim Fmark As String  '
		Dim LeftFmark As String  '
		Dim pickModef(300) As String

		'[ StartCode ] 

		'  数式の要素数制限300まで。括弧の数は100まで。

		FmCheck = 0

		'演算子の判別。必要なら数字なども判別する。
		ss = UBound(Split(FormulaC, " "))  'UBound()は要素番号の最大数を返す。
		' The leading space makes element 0 empty, so " Y01" gives ss = 1, and ss <= 0 means no
		' tokens at all.
		If ss <= 0 Then
			MsgBox("数式に何も入っていません。", MsgBoxStyle.OkOnly, "数式チェック")
			FmCheck = 2
			Exit Function
		End If
		If ss >= 300 Then
			MsgBox("数式の要素数が制限を超えています(<300)。", MsgBoxStyle.OkOnly, "数式チェック")
			FmCheck = 3
			Exit Function
		End If

		For i = 0 To ss
			pickModef(i) = Split(FormulaC, " ")(i)
			pickmode(i) = FmPickUp(pickModef(i))
		Next
		' The last token must not be an opening bracket or anything that needs an operand after
		' it.
		Fmark = pickModef(ss)
		FmarkMode = pickmode(ss)

		'まず最後尾が演算子でないかどうか
		If FmarkMode = 8 Then
			MsgBox("数式の最後尾に """ & Fmark & """ は使えません。", MsgBoxStyle.OkOnly, "数式チェック")
			FmCheck = -1
			Exit Function
		End If
		If FmarkMode = 3 Or FmarkMode = 4 Or FmarkMode = 5 Or FmarkMode = 7 Or FmarkMode = 12 Then
			MsgBox("数式の最後尾の """ & Fmark & """ の後ろには数値が必要です。", MsgBoxStyle.OkOnly, "数式チェック")
			FmCheck = -1
			Exit Function
		End If

		' Index 1 is the first real token, because element 0 is the empty string before the
		' leading space.
		Fmark = pickModef(1)
		FmarkMode = pickmode(1)
		If FmarkMode = 9 Then
			MsgBox("数式の先頭に """ & Fmark & """ は使えません。", MsgBoxStyle.OkOnly, "数式チェック")
			FmCheck = -1
			Exit Function
		End If
		If FmarkMode = 3 Or FmarkMode = 4 Or FmarkMode = 5 Or FmarkMode = 6 Or FmarkMode = 13 Then
			MsgBox("数式の先頭の """ & Fmark & """ 前に数値が必要です。", MsgBoxStyle.OkOnly, "数式チェック")
			FmCheck = -1
			Exit Function
		End If

		KK = 0
		s = 0
		' Brackets are counted by their literal "(" and ")" text. The first token counts only
		' through its class, 8.
		If pickmode(1) = 8 Then KK = 1

		For i = 2 To ss
			Fmark = pickModef(i)
			If Fmark = "(" Then KK = KK + 1
			If Fmark = ")" Then s = s + 1
			' A running check rejects a ")" that comes before its partner, even if the totals
			' would match later.
			If KK < s Then
				MsgBox("括弧の対応が正しくありません。", MsgBoxStyle.OkOnly, "数式チェック")
				FmCheck = -1
				Exit Function
			End If
		Next i
		If Not KK = s Then
			MsgBox("括弧の対応が正しくとれていません。", MsgBoxStyle.OkOnly, "数式チェック")
			FmCheck = -1
			Exit Function
		End If
		If KK > 100 Then
			MsgBox("括弧の数が制限（100以下）を越えています。", MsgBoxStyle.OkOnly, "数式チェック")
			FmCheck = -1
			Exit Function
		End If
		Fmark = pickModef(1)
		' Constants are shown to the user as 定数 instead of their Y## code.
		If Left(Fmark, 1) = "Y" Then Fmark = "定数"
		FmarkMode = pickmode(1)
		' Each token is checked against the one before it. The rules reject pairs such as
		' value–value, operator–operator and ")" followed by "(".
		For i = 2 To ss
			LeftFmark = Fmark
			LeftFmarkMode = FmarkMode

			Fmark = pickModef(i)
			If Left(Fmark, 1) = "Y" Then Fmark = "定数"
			FmarkMode = pickmode(i)

			If LeftFmark = "(" And (FmarkMode = 3 Or FmarkMode = 4 Or FmarkMode = 5 Or FmarkMode = 6 Or FmarkMode = 9 Or FmarkMode = 13) Then ' "(")
				MsgBox("左括弧の直後が" & Fmark & "なので計算できません。", MsgBoxStyle.OkOnly, "数式チェック")
				FmCheck = -1
				Exit Function
			End If

			If LeftFmark = ")" And Fmark = "(" Then ' "(")
				MsgBox("右括弧の後に左括弧が続いているのでは計算できません。", MsgBoxStyle.OkOnly, "数式チェック")
				FmCheck = -1
				Exit Function
			End If

			If LeftFmark = ")" And (FmarkMode = 1 Or FmarkMode = 2 Or FmarkMode = 11) Then ' "(")
				MsgBox("右括弧の後に演算子を介さずに数値が続いては( " & LeftFmark & " " & Fmark & " )計算できません。", MsgBoxStyle.OkOnly, "数式チェック")
				FmCheck = -1
				Exit Function
			End If
			If LeftFmark = ")" And (FmarkMode = 7 Or FmarkMode = 12) Then
				MsgBox("右括弧の直後に演算子を介さずにこの関数( " & Fmark & " )は連続できません( " & LeftFmark & " " & Fmark & " )。", MsgBoxStyle.OkOnly, "数式チェック")
				FmCheck = -1
				Exit Function
			End If
			If Fmark = "(" And (LeftFmarkMode = 1 Or LeftFmarkMode = 2 Or LeftFmarkMode = 11) Then ' "(")
				MsgBox("数値の直後に左括弧がある( " & LeftFmark & " " & Fmark & " )ので計算できません。", MsgBoxStyle.OkOnly, "数式チェック")
				FmCheck = -1
				Exit Function
			End If
			If (LeftFmarkMode = 1 Or LeftFmarkMode = 2 Or LeftFmarkMode = 11) And (FmarkMode = 1 Or FmarkMode = 2 Or FmarkMode = 11) Then
				MsgBox("数値が演算子を介さずに連続している( " & LeftFmark & " " & Fmark & " )ので計算できません。", MsgBoxStyle.OkOnly, "数式チェック")
				FmCheck = -1
				Exit Function
			End If
			If (LeftFmarkMode = 3 Or LeftFmarkMode = 4 Or LeftFmarkMode = 5) And (FmarkMode = 3 Or FmarkMode = 4 Or FmarkMode = 5) Then
				MsgBox("演算子が連続している( " & LeftFmark & " " & Fmark & " )ので計算できません。", MsgBoxStyle.OkOnly, "数式チェック")
				FmCheck = -1
				Exit Function
			End If
			If (LeftFmarkMode = 3 Or LeftFmarkMode = 4 Or LeftFmarkMode = 5) And (FmarkMode = 6 Or FmarkMode = 13) Then
				MsgBox("演算子の後に数値がなければこの関数( " & Fmark & " )は連続できません( " & LeftFmark & " " & Fmark & " )。", MsgBoxStyle.OkOnly, "数式チェック")
				FmCheck = -1
				Exit Function
			End If
			If (LeftFmarkMode = 6 Or LeftFmarkMode = 13) And (FmarkMode = 1 Or FmarkMode = 2 Or FmarkMode = 11) Then
				MsgBox("この関数( " & LeftFmark & " )の後ろに演算子がないと数値は連続できません( " & LeftFmark & " " & Fmark & " )。", MsgBoxStyle.OkOnly, "数式チェック")
				FmCheck = -1
				Exit Function
			End If
			If (LeftFmarkMode = 7 Or LeftFmarkMode = 12) And (FmarkMode = 3 Or FmarkMode = 4 Or FmarkMode = 5 Or FmarkMode = 9) Then
				MsgBox("この関数( " & LeftFmark & " )の後ろに数値が必要です( " & LeftFmark & " " & Fmark & " )。", MsgBoxStyle.OkOnly, "数式チェック")
				FmCheck = -1
				Exit Function
			End If
			If (LeftFmarkMode = 1 Or LeftFmarkMode = 2 Or LeftFmarkMode = 11) And (FmarkMode = 7 Or FmarkMode = 12) Then
				MsgBox("数値の後に演算子を介さずにこの関数( " & Fmark & " )は連続できません( " & LeftFmark & " " & Fmark & " )。", MsgBoxStyle.OkOnly, "数式チェック")
				FmCheck = -1
				Exit Function
			End If
			If (LeftFmarkMode = 7 Or LeftFmarkMode = 12) And (FmarkMode = 6 Or FmarkMode = 13) Then
				MsgBox("これらのの関数は連続できません( " & LeftFmark & " " & Fmark & " )。", MsgBoxStyle.OkOnly, "数式チェック")
				FmCheck = -1
				Exit Function
			End If
			If (FmarkMode = 7 Or FmarkMode = 12) And (LeftFmarkMode = 6 Or LeftFmarkMode = 13) Then
				MsgBox("これらのの関数は演算子がなくては連続できません( " & LeftFmark & " " & Fmark & " )。", MsgBoxStyle.OkOnly, "数式チェック")
				FmCheck = -1
				Exit Function
			End If
		Next
		Kend = KK
		For s = 0 To Kend
			Formulas(s) = ""
		Next

		For s = 0 To Kend - 1 'Formulas(Kend)には数式の最上位が代入される。
			' Finds the last "(" and steps back one to the space before it. The first ")" after it
			' must be its partner, because no "(" follows. Example: " X01 * ( Y01 + X02 )" yields
			' the group " ( Y01 + X02 )", which is replaced by " Z00".
			KK = InStrRev(FormulaC, "(") - 1 ' 最後の左括弧を検索
			If KK < 0 Then
				Exit For
			End If
			ss = InStr(KK, FormulaC, ")") '同じく)を
			Formulas(s) = Mid(FormulaC, KK, ss - KK + 1)
			' Replace without a count swaps every identical copy of the group for the same Z tag.
			FormulaC = Replace(FormulaC, Formulas(s), " Z" & Right("0" & CStr(s), 2))
			' Drops " (" and " )" but keeps the leading space, so " ( Y01 + X02 )" (14 characters)
			' becomes " Y01 + X02" and splits like a whole formula.
			Formulas(s) = Mid(Formulas(s), 3, ss - KK - 3)  '()の消去
		Next s

		' After a full loop s equals the bracket count; an early exit leaves the number of groups
		' actually taken out.
		Kend = s
		Formulas(Kend) = FormulaC
	End Function

	''' <summary>
	''' Reduces one bracket-free piece in several passes, replacing each group by a new Z## tag with
	''' its value in Zn(nz). The passes are: constant Pai, class 12 prefix functions, class 13 and
	''' class 6 postfix functions, class 5 powers, class 7 prefix functions, and a second power
	''' pass.
	''' </summary>
	Function FmDFunc(ByRef FormulaD As String, ByRef MemoAE() As XGFloat, ByRef Xn() As XGFloat, ByRef nz As Short, ByRef Zn() As XGFloat) As Short

		Dim Pickmode(300) As Short '操作ビットマスク
		Dim i As Short 'カウンター
		Dim E As Short 'エンドポイント
		Dim CF As Short

		' 関数群
		Dim PickmodeO(300) As String
		Dim pll(300) As Short
		Dim FmTag As String
		Dim CalcF As XGFloat

		' Refreshes Nsize from the form before CalcF is sized with it.
		SignificantNsize() ' Nsize 変更
		CalcF = New XGFloat(Nsize)

		'[ StartCode ] 
		FmDFunc = 0

		If Trim(FormulaD) = "" Then
			MsgBox("対象の括弧内に計算要素が何も入っていません。", MsgBoxStyle.OkOnly, "関数の計算")
			FmDFunc = -1
			Exit Function
		End If


		'[ かたまり・関数 処理 ]
		E = 1
		While E > 0
			' The search finds Pai at a token start, but Replace changes every "Pai" at once, so
			' all copies share one Zn entry.
			E = InStr(1, FormulaD, " Pai")
			If Not E = 0 Then
				If BaseFunc.Functs("Pai", CalcF, CalcF, CalcF) = -1 Then
					MsgBox("( " & PickmodeO(E) & " )計算が正常に行われませんでした。", MsgBoxStyle.OkOnly, "関数の計算")
					FmDFunc = -1
					Exit Function
				End If
				FormulaD = Replace(FormulaD, "Pai", "Z" & Right("0" & nz, 2))
				Zn(nz) = CalcF
				nz = nz + 1
			Else
				Exit While
			End If
		End While

		E = UBound(Split(FormulaD, " "))  'UBound()は要素番号の最大数を返す。

		For i = 0 To E
			PickmodeO(i) = Split(FormulaD, " ")(i)
			Pickmode(i) = FmPickUp(PickmodeO(i))
		Next i
		' pll(i) is 1 plus the lengths of tokens 1..i-1 without spaces. Left plus Replace(start,
		' count 1) then swaps the first match found from that point.
		pll(1) = 1
		For i = 2 To E
			pll(i) = pll(i - 1) + Len(PickmodeO(i - 1)) '一つ前までセット
		Next i

		' Works right to left so nested prefix functions reduce inside out: for "f g X01", "g X01"
		' is reduced first and f then sees a Z tag.
		i = E
		Do
			i = i - 1
			If Pickmode(i) = 12 Then

				If Not Pickmode(i + 1) = 1 And Not Pickmode(i + 1) = 2 Then
					MsgBox("関数 " & PickmodeO(i) & " の後ろに数値がありません。", MsgBoxStyle.OkOnly, "関数の計算")
					FmDFunc = -1
					Exit Function
				End If

				If FunctsXZ(PickmodeO(i), PickmodeO(i + 1), "", MemoAE, Xn, Zn, CalcF) = -1 Then
					MsgBox("( " & PickmodeO(i) & " )計算が正常に行われませんでした。", MsgBoxStyle.OkOnly, "関数の計算")
					FmDFunc = -1
					Exit Function
				End If

				FmTag = "Z" & Right("0" & nz, 2)
				FormulaD = Left(FormulaD, pll(i) - 1) & Replace(FormulaD, PickmodeO(i) & " " & PickmodeO(i + 1), FmTag, pll(i), 1)
				Zn(nz) = CalcF
				nz = nz + 1
				E = E - 1
				' The tag is marked as a value (class 2), and the later tokens shift left by one.
				PickmodeO(i) = FmTag : Pickmode(i) = 2

				For CF = i + 1 To E
					PickmodeO(CF) = PickmodeO(CF + 1) : Pickmode(CF) = Pickmode(CF + 1)
				Next

			End If ' = 12 関数
		Loop While i > 1

		' 階乗ループ
		i = 0
		' Postfix pass, left to right. At i = 1 the previous token is the empty element 0 (class
		' 10), which is reported as an error. The i-1 step rechecks the slot that just shifted in.
		Do
			i = i + 1
			If Pickmode(i) = 13 Then
				If Not Pickmode(i - 1) = 1 And Not Pickmode(i - 1) = 2 Then
					MsgBox("関数 " & PickmodeO(i) & " の手前が数値ではありません。", MsgBoxStyle.OkOnly, "関数の計算")
					FmDFunc = -1
					Exit Function
				End If

				If FunctsXZ(PickmodeO(i), PickmodeO(i - 1), "", MemoAE, Xn, Zn, CalcF) = -1 Then
					MsgBox("( " & PickmodeO(i) & " )計算が正常に行われませんでした。", MsgBoxStyle.OkOnly, "関数の計算")
					FmDFunc = -1
					Exit Function
				End If

				FmTag = "Z" & Right("0" & nz, 2)
				FormulaD = Left(FormulaD, pll(i - 1) - 1) & Replace(FormulaD, PickmodeO(i - 1) & " " & PickmodeO(i), FmTag, pll(i - 1), 1)
				Zn(nz) = CalcF
				nz = nz + 1
				E = E - 1
				PickmodeO(i - 1) = FmTag : Pickmode(i - 1) = 2

				For CF = i To E
					PickmodeO(CF) = PickmodeO(CF + 1) : Pickmode(CF) = Pickmode(CF + 1)
				Next
				i = i - 1
			End If ' = 13
		Loop While i < E
		' ルートループ
		i = 0
		Do
			i = i + 1
			If Pickmode(i) = 6 Then
				If Not Pickmode(i - 1) = 1 And Not Pickmode(i - 1) = 2 Then
					MsgBox("関数 " & PickmodeO(i) & " の手前が数値ではありません。", MsgBoxStyle.OkOnly, "関数の計算")
					FmDFunc = -1
					Exit Function
				End If

				If FunctsXZ(PickmodeO(i), PickmodeO(i - 1), "", MemoAE, Xn, Zn, CalcF) = -1 Then
					MsgBox("( " & PickmodeO(i) & " )計算が正常に行われませんでした。", MsgBoxStyle.OkOnly, "関数の計算")
					FmDFunc = -1
					Exit Function
				End If

				FmTag = "Z" & Right("0" & nz, 2)
				FormulaD = Left(FormulaD, pll(i - 1) - 1) & Replace(FormulaD, PickmodeO(i - 1) & " " & PickmodeO(i), FmTag, pll(i - 1), 1)
				Zn(nz) = CalcF
				nz = nz + 1
				E = E - 1
				PickmodeO(i - 1) = FmTag : Pickmode(i - 1) = 2

				For CF = i To E
					PickmodeO(CF) = PickmodeO(CF + 1) : Pickmode(CF) = Pickmode(CF + 1)
				Next
				i = i - 1
			End If ' = 6
		Loop While i < E
		' 累乗ループ
		i = 0
		' Only powers with a value on the right are reduced here, left to right. For "X01 ^ Y01 ^
		' Y02", "X01 ^ Y01" becomes Z00 and then "Z00 ^ Y02" becomes Z01, so powers group from the
		' left.
		Do
			i = i + 1
			If Pickmode(i) = 5 Then
				If Pickmode(i + 1) = 1 Or Pickmode(i + 1) = 2 Then
					If FunctsXZ(PickmodeO(i), PickmodeO(i - 1), PickmodeO(i + 1), MemoAE, Xn, Zn, CalcF) = -1 Then
						MsgBox("( " & PickmodeO(i) & " )計算が正常に行われませんでした。", MsgBoxStyle.OkOnly, "関数の計算")
						FmDFunc = -1
						Exit Function
					End If
					FmTag = "Z" & Right("0" & nz, 2)
					FormulaD = Left(FormulaD, pll(i - 1) - 1) & Replace(FormulaD, PickmodeO(i - 1) & " " & PickmodeO(i) & " " & PickmodeO(i + 1), FmTag, pll(i - 1), 1)
					Zn(nz) = CalcF
					nz = nz + 1
					E = E - 2
					PickmodeO(i - 1) = FmTag : Pickmode(i - 1) = 2
					For CF = i To E
						PickmodeO(CF) = PickmodeO(CF + 2) : Pickmode(CF) = Pickmode(CF + 2)
					Next
					i = i - 1
				End If
			End If
		Loop While i < E
		'「　」は上記の後で可
		i = E
		Do
			i = i - 1
			If Pickmode(i) = 7 Then
				If Not Pickmode(i + 1) = 1 And Not Pickmode(i + 1) = 2 Then
					MsgBox("関数 " & PickmodeO(i) & " の後ろに数値がありません。", MsgBoxStyle.OkOnly, "関数の計算")
					FmDFunc = -1
					Exit Function
				End If

				If FunctsXZ(PickmodeO(i), PickmodeO(i + 1), "", MemoAE, Xn, Zn, CalcF) = -1 Then
					MsgBox("( " & PickmodeO(i) & " )計算が正常に行われませんでした。", MsgBoxStyle.OkOnly, "関数の計算")
					FmDFunc = -1
					Exit Function
				End If

				FmTag = "Z" & Right("0" & nz, 2)
				FormulaD = Left(FormulaD, pll(i) - 1) & Replace(FormulaD, PickmodeO(i) & " " & PickmodeO(i + 1), FmTag, pll(i), 1)
				Zn(nz) = CalcF
				nz = nz + 1
				E = E - 1

				PickmodeO(i) = FmTag : Pickmode(i) = 2
				For CF = i + 1 To E
					PickmodeO(CF) = PickmodeO(CF + 1) : Pickmode(CF) = Pickmode(CF + 1)
				Next
			End If ' = 7
		Loop While i > 1

		' Catches powers whose right side only became a value after the class 7 pass, for example
		' "X01 ^ f Y01". It fails only when neither neighbour is a value, and Exit Do leaves the
		' function returning -1.
		i = 0
		Do
			i = i + 1
			If Pickmode(i) = 5 Then
				If Not Pickmode(i - 1) = 1 And Not Pickmode(i - 1) = 2 And Not Pickmode(i + 1) = 1 And Not Pickmode(i + 1) = 2 Then
					MsgBox("累乗計算の底又は指数が数値ではありません。", MsgBoxStyle.OkOnly, "関数の計算")
					FmDFunc = -1
					Exit Do
				End If

				If FunctsXZ(PickmodeO(i), PickmodeO(i - 1), PickmodeO(i + 1), MemoAE, Xn, Zn, CalcF) = -1 Then
					MsgBox("( " & PickmodeO(i) & " )計算が正常に行われませんでした。", MsgBoxStyle.OkOnly, "関数の計算")
					FmDFunc = -1
					Exit Do
				End If

				FmTag = "Z" & Right("0" & nz, 2)
				FormulaD = Left(FormulaD, pll(i - 1) - 1) & Replace(FormulaD, PickmodeO(i - 1) & " " & PickmodeO(i) & " " & PickmodeO(i + 1), FmTag, pll(i - 1), 1)
				Zn(nz) = CalcF
				nz = nz + 1
				E = E - 2
				PickmodeO(i - 1) = FmTag : Pickmode(i - 1) = 2

				For CF = i To E
					PickmodeO(CF) = PickmodeO(CF + 2) : Pickmode(CF) = Pickmode(CF + 2)
				Next
				i = i - 1
			End If ' = 5
		Loop While i < E
	End Function

	''' <summary>
	''' Reduces every class 4 operator left to right, so "X01 / Y01 * Y02" becomes Z(n) = X01 / Y01
	''' and then Z(n+1) = Z(n) * Y02. An operator at the first or last position is an error.
	''' </summary>
	Function FmDmdm(ByRef FormulaE As String, ByRef MemoAE() As XGFloat, ByRef Xn() As XGFloat, ByRef nz As Short, ByRef Zn() As XGFloat) As Short

		''( ) その２　*　/　Mod
		Dim Pickmode(300) As Short '操作ビットマスク
		Dim i As Short 'カウンター
		Dim E As Short 'エンドポイント
		' '優先（× ÷）同時
		Dim PickmodeO(300) As String, FmOo As String, pll(300) As Short
		Dim CF As Short
		Dim CalcF As XGFloat
		SignificantNsize() ' Nsize 変更
		CalcF = New XGFloat(Nsize)

		'[ StartCode ] 
		FmDmdm = 0
		E = UBound(Split(FormulaE, " ")) 'UBound()は要素番号の最大数を返す。

		If E <= 0 Then
			MsgBox("対象の括弧内に計算要素が何も入っていません。", MsgBoxStyle.OkOnly, "*,/,Mod の計算")
			FmDmdm = -1
			Exit Function
		End If
		For i = 0 To E
			PickmodeO(i) = Split(FormulaE, " ")(i)
			Pickmode(i) = FmPickUp(PickmodeO(i))
		Next i
		pll(1) = 1
		For i = 2 To E
			pll(i) = pll(i - 1) + Len(PickmodeO(i - 1)) '一つ前までセット
		Next i

		' '優先（× ÷）同時
		i = 0
		Do
			i = i + 1
			If Pickmode(i) = 4 Then
				If i = 1 Or i = E Then
					MsgBox("( " & PickmodeO(i) & " )計算のための２つの数値がありません。", MsgBoxStyle.OkOnly, "*,/,Mod の計算")
					FmDmdm = -1
					Exit Function
				End If

				If Not Pickmode(i - 1) = 1 And Not Pickmode(i - 1) = 2 And Not Pickmode(i + 1) = 1 And Not Pickmode(i + 1) = 2 Then
					MsgBox("( " & PickmodeO(i) & " )計算のための２つの数値がありません。", MsgBoxStyle.OkOnly, "*,/,Mod の計算")
					FmDmdm = -1
					Exit Function
				End If

				If FunctsXZ(PickmodeO(i), PickmodeO(i - 1), PickmodeO(i + 1), MemoAE, Xn, Zn, CalcF) = -1 Then
					MsgBox("( " & PickmodeO(i) & " )計算が正常に行われませんでした。", MsgBoxStyle.OkOnly, "*,/,Mod の計算")
					FmDmdm = -1
					Exit Function
				End If

				FmOo = "Z" & Right("0" & nz, 2)
				FormulaE = Left(FormulaE, pll(i - 1) - 1) & Replace(FormulaE, PickmodeO(i - 1) & " " & PickmodeO(i) & " " & PickmodeO(i + 1), FmOo, pll(i - 1), 1)
				Zn(nz) = CalcF
				nz = nz + 1
				E = E - 2
				PickmodeO(i - 1) = FmOo : Pickmode(i - 1) = 2

				For CF = i To E
					PickmodeO(CF) = PickmodeO(CF + 2) : Pickmode(CF) = Pickmode(CF + 2)
				Next
				i = i - 1
			End If ' = 4
		Loop While i < E
	End Function

	''' <summary>
	''' Reduces class 3 operators left to right, like FmDmdm, and then makes sure the piece's single
	''' remaining value is in Zn.
	''' </summary>
	Function FmDas(ByRef FormulaF As String, ByRef MemoAE() As XGFloat, ByRef Xn() As XGFloat, ByRef nz As Short, ByRef Zn() As XGFloat) As Short
		Dim Pickmode(300) As Short, p As Short
		Dim i As Short 'カウンター
		Dim E As Short 'エンドポイント
		Dim PickmodeO(300) As String, FmOo As String, pll(300) As Short
		Dim CF As Short
		Dim FmMark As String
		Dim CalcF As XGFloat
		SignificantNsize() ' Nsize 変更
		CalcF = New XGFloat(Nsize)

		'[ StartCode ] 
		FmDas = 0
		E = UBound(Split(FormulaF, " ")) 'UBound()は要素番号の最大数を返す。

		If E <= 0 Then
			MsgBox("対象の括弧内に計算要素が何も入っていません。", MsgBoxStyle.OkOnly, "+,- の計算")
			FmDas = -1
			Exit Function
		End If

		' Element 0 is not loaded here, so Pickmode(0) keeps its default of 0.
		For i = 1 To E
			PickmodeO(i) = Split(FormulaF, " ")(i)
			Pickmode(i) = FmPickUp(PickmodeO(i))
		Next i

		pll(1) = 1
		For i = 2 To E
			pll(i) = pll(i - 1) + Len(PickmodeO(i - 1)) '一つ前までセット
		Next i
		i = 0
		Do
			i = i + 1
			If Pickmode(i) = 3 Then
				If i = 1 Or i = E Then
					MsgBox("( " & PickmodeO(i) & " )計算のための２つの数値がありません。", MsgBoxStyle.OkOnly, "+,- の計算")
					FmDas = -1
					Exit Function
				End If

				If Not Pickmode(i - 1) = 1 And Not Pickmode(i - 1) = 2 And Not Pickmode(i + 1) = 1 And Not Pickmode(i + 1) = 2 Then
					MsgBox("( " & PickmodeO(i) & " )計算のための２つのが数値がありません。", MsgBoxStyle.OkOnly, "+,- の計算")
					FmDas = -1
					Exit Function
				End If

				If FunctsXZ(PickmodeO(i), PickmodeO(i - 1), PickmodeO(i + 1), MemoAE, Xn, Zn, CalcF) = -1 Then
					MsgBox("( " & PickmodeO(i) & " )計算が正常に行われませんでした。", MsgBoxStyle.OkOnly, "+,- の計算")
					FmDas = -1
					Exit Function
				End If

				FmOo = "Z" & Right("0" & nz, 2)
				FormulaF = Left(FormulaF, pll(i - 1) - 1) & Replace(FormulaF, PickmodeO(i - 1) & " " & PickmodeO(i) & " " & PickmodeO(i + 1), FmOo, pll(i - 1), 1)
				Zn(nz) = CalcF
				nz = nz + 1
				E = E - 2

				PickmodeO(i - 1) = FmOo : Pickmode(i - 1) = 2
				For CF = i To E
					PickmodeO(CF) = PickmodeO(CF + 2) : Pickmode(CF) = Pickmode(CF + 2)
				Next
				i = i - 1
			End If ' = 3
		Loop While i < E

		'
		FmOo = Trim(FormulaF)
		' A single letter A–E (codes 65–69) is copied from MemoAE(0..4) into Zn.
		If Len(FmOo) = 1 And Asc(FmOo) > 64 And Asc(FmOo) < 70 Then
			Zn(nz) = MemoAE(Asc(FmOo) - 65)
			nz = nz + 1
		Else
			' A fully reduced piece should be one three-character tag. Otherwise a warning is
			' shown, but processing continues.
			If Not Len(FmOo) = 3 Then
				MsgBox("最終計算結果が完遂されていない。", MsgBoxStyle.OkOnly, "プログラムエラー")
			End If
			FmMark = Left(FmOo, 1)
			' X and Y values are copied into Zn. A Z tag adds nothing, because its value already
			' sits in Zn.
			If FmMark = "X" Or FmMark = "Y" Then
				p = Val(Right(FmOo, 2))
				If FmMark = "X" Then
					Zn(nz) = Xn(p)
				Else
					Zn(nz) = Xn(p + 100)
				End If
				nz = nz + 1
			End If
		End If
	End Function

	''' <summary>
	''' Resolves the operand texts to values and calls BaseFunc.Functs, which writes the result into
	''' z. For a one-operand function Va is empty, and both arguments get the same value.
	''' </summary>
	Private Function FunctsXZ(ByVal Fmark As String, ByVal Vp As String, ByVal Va As String, ByRef MemoAE() As XGFloat, ByRef Xn() As XGFloat, ByRef Zn() As XGFloat, ByRef z As XGFloat) As Short
		Dim ic1, ic2 As XGFloat
		ic1 = XYZ(Vp, MemoAE, Xn, Zn)
		If Va = "" Then
			ic2 = ic1
		Else
			ic2 = XYZ(Va, MemoAE, Xn, Zn)
		End If
		FunctsXZ = BaseFunc.Functs(Fmark, ic1, ic2, z)
	End Function

	''' <summary>
	''' Looks a token up by its first character: A–E read MemoAE(0..4), X## reads Xn(##), Z## reads
	''' Zn(##), and anything else is taken as Y##, read from Xn(## + 100).
	''' </summary>
	Private Function XYZ(ByVal StF As String, ByRef MemoAE() As XGFloat, ByRef Xn() As XGFloat, ByRef Zn() As XGFloat) As XGFloat
		Dim I As Integer
		Dim CC As String
		I = Asc(StF)
		If I >= 65 And I <= 69 Then
			XYZ = MemoAE(I - 65)
		Else
			I = Val(Right(StF, 2))
			CC = Left(StF, 1)
			If CC = "X" Then
				XYZ = Xn(I)
			ElseIf CC = "Z" Then
				XYZ = Zn(I)
			Else '"Y"
				XYZ = Xn(I + 100)
			End If
		End If

	End Function

	''' <summary>
	''' Copies the form's Nsize into the module field used to size the work values.
	''' </summary>
	Private Sub SignificantNsize()
		Nsize = DBigCalculator.Nsize ' Form
	End Sub
	Private Nsize As Short
#End Region
End Module
