''' <summary>
''' Lets the user pick a color scheme for DBigCalculator from radio buttons. Each button's click
''' handler passes that button to ColorSet, which stores the button's caption without "&amp;" in
''' DBigCalculator.BCColor, hands the button's back and fore colors to BigBigCal_Color, and copies
''' them onto the lbdBCColor sample label. Each time the form is activated, the button whose back
''' color matches DBigCalculator's current back color is selected.
''' </summary>
Public Class DBCColor
    Public Sub rbColorW_Click(sender As Object, e As EventArgs) Handles rbColorW.Click
        Call ColorSet(rbColorW)
    End Sub


    Public Sub rbColorR_Click(sender As Object, e As EventArgs) Handles rbColorR.Click
        Call ColorSet(rbColorR)
    End Sub

    Public Sub rbColorD_Click(sender As Object, e As EventArgs) Handles rbColorD.Click
        Call ColorSet(rbColorD)
    End Sub

    Public Sub rbColorN_Click(sender As Object, e As EventArgs) Handles rbColorN.Click
        Call ColorSet(rbColorN)
    End Sub

    Public Sub rbColorI_Click(sender As Object, e As EventArgs) Handles rbColorI.Click
        Call ColorSet(rbColorI)
    End Sub

    Public Sub rbColorJ_Click(sender As Object, e As EventArgs) Handles rbColorJ.Click
        Call ColorSet(rbColorJ)
    End Sub

    Public Sub rbColorP_Click(sender As Object, e As EventArgs) Handles rbColorP.Click
        Call ColorSet(rbColorP)
    End Sub

    Public Sub rbColorG_Click(sender As Object, e As EventArgs) Handles rbColorG.Click
        Call ColorSet(rbColorG)
    End Sub

    Public Sub rbColorY_Click(sender As Object, e As EventArgs) Handles rbColorY.Click
        Call ColorSet(rbColorY)
    End Sub

    Public Sub rbColorZ_Click(sender As Object, e As EventArgs) Handles rbColorZ.Click
        Call ColorSet(rbColorZ)
    End Sub

    ''' <summary>
    ''' The parameter is typed Object, so its Text, BackColor and ForeColor members are resolved
    ''' late-bound at run time.
    ''' </summary>
    Private Sub ColorSet(ByRef rbColor As Object)

        ' Removing "&" strips the mnemonic marker from the caption, so a caption "&W" is stored as
        ' "W".
        DBigCalculator.BCColor = Replace(rbColor.text, "&", "")

        DBigCalculator.BigBigCal_Color(rbColor.BackColor, rbColor.ForeColor)
        lbdBCColor.BackColor = rbColor.BackColor
        lbdBCColor.ForeColor = rbColor.ForeColor
    End Sub

    Private Sub btnReturn_Click(sender As Object, e As EventArgs) Handles btnReturn.Click
        Me.Close()
    End Sub

    Private Sub dBCColor_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        Dim i As Integer

        With gbColor
            For i = 0 To .Controls.Count - 1
                ' Only children whose names begin with the seven characters "rbColor" are
                ' compared, so other controls in gbColor are skipped.
                If Strings.Left(.Controls(i).Name, 7) = "rbColor" Then
                    If DBigCalculator.BackColor = .Controls(i).BackColor Then
                        .Controls(i).Select()
                        ' The loop stops at the first match, so if two buttons share a back color,
                        ' the one earlier in the Controls order is selected.
                        Exit For
                    End If
                End If
            Next
        End With
    End Sub
End Class
