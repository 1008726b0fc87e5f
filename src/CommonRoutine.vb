''' <summary>
''' Holds shared helpers: opening the help page, showing version text, stripping a leading equals
''' sign from a formula, and rendering an XGFloat memory value as text.
''' </summary>
Module CommonRoutine

    'ver.977     2019.09.04
    Sub HelpOpen()      'ヘルプ画面表示
        System.Diagnostics.Process.Start("https://drateria.example/VB_NET/dBigCalculator_Help/")
    End Sub

    Sub VersionInfo()   'バージョン情報表示
        MsgBox("表示の大きな電卓_VB.NET : V1.02" + ControlChars.Lf + ControlChars.Lf +
               "Copyright 2023 DrateRia", MsgBoxStyle.OkOnly, "バージョン情報")
    End Sub

    '数式の先頭の「=」を取り除く
    Function XnStSet(Formula As String) As String
        Dim oMemory As String
        oMemory = Trim(Formula)
        If Left(oMemory, 1) = "=" Then
            ' LTrim runs after the sign is dropped, so "= 1+2" becomes "1+2".
            oMemory = LTrim(Mid(oMemory, 2))
        End If
        XnStSet = oMemory
    End Function

    'Ver.951の代替処理（vbA_ch.bas）
    'メモリの数字を文字列に変換
    Function MemoFloat(ByRef MemoN As XGFloat) As String
        Dim Str1, Str2 As String
        Dim k As Long

        If MemoN.m(0) + MemoN.m(1) = 0 Then
            Str1 = "0.0"        '0.00000000000000e+00
        Else
            ' m(1) is zero-padded to ten digits, so m(0)=1 and m(1)=5 give "1.0000000005".
            Str1 = Trim(Str(MemoN.m(0))) _
                & "." & Right("0000000000" & Trim(Str(MemoN.m(1))), 10)
            k = MemoN.e
            Str2 = "e+" & Trim(Str(k))
            ' Str already puts a minus on negatives, so k=-3 gives "e-3", while k=3 needs the
            ' explicit "e+3".
            If k < 0 Then Str2 = "e" & Trim(Str(k))
            Str1 = Str1 & "..." & Str2
            If MemoN.s < 0 Then Str1 = "-" + Str1
        End If

        MemoFloat = Str1
    End Function
End Module
