''' <summary>
''' Shows the calculator's recorded calculation steps, read from the DBigCalculator lbP table, in a
''' four-column ListView. On activation the list is filled once, newest first, and the form takes
''' its colors from the calculator; closing clears the list so the next opening reloads it.
''' </summary>
Public Class ProcessForm

    '「戻る」ボタンにて Formを終了
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click, 表示の大きな電卓へ戻るToolStripMenuItem.Click

        Me.Close()

    End Sub

    'Form表示に際して、listViewを設定
    Private Sub ProcessForm_Activated(sender As Object, e As EventArgs) Handles Me.Activated

        Dim w1 As Short
        Dim wc As Short
        Dim wLVi(99) As ListViewItem

        ' The list is filled only when empty, so reactivating the open form adds no duplicate
        ' rows.
        If lvProcess.Items.Count > 0 Then

        Else

            '*****【手順１】 現在の計算 （内側 の 下側）  から上側へ

            lvProcess.BeginUpdate()

            wc = 0

            With DBigCalculator

                ' Rows run from NlbP-1 down to 0 so the latest step is on top; with NlbP = 3, rows
                ' 2, 1, 0 are shown first.
                For w1 = .NlbP - 1 To 0 Step -1

                    wLVi(wc) = New ListViewItem
                    wLVi(wc).Text = .lbP(w1, 0)
                    wLVi(wc).SubItems.Add(.lbP(w1, 1))
                    wLVi(wc).SubItems.Add(.lbP(w1, 2))
                    wLVi(wc).SubItems.Add(.lbP(w1, 3))
                    lvProcess.Items.Add(wLVi(wc))

                    wc += 1

                Next w1

                '*****【手順２】 過去の計算を表示する （「戻る」ボタンを押して計算機でNlbPを減らし上書きした分）

                If .lbP(99, 3) = "" Then

                Else

                    ' Slots 99 down to NlbP+1 are shown only when slot 99's fourth column is not
                    ' blank; slot NlbP itself is skipped.
                    For w1 = 99 To (.NlbP + 1) Step -1

                        wLVi(wc) = New ListViewItem
                        wLVi(wc).Text = .lbP(w1, 0)
                        wLVi(wc).SubItems.Add(.lbP(w1, 1))
                        wLVi(wc).SubItems.Add(.lbP(w1, 2))
                        wLVi(wc).SubItems.Add(.lbP(w1, 3))
                        lvProcess.Items.Add(wLVi(wc))

                        wc += 1

                    Next w1

                End If

            End With

            lvProcess.EndUpdate()

            'ListView背景色設定

            Process_Color()

        End If

    End Sub


    '色設定
    Private Sub Process_Color()

        'Form色設定
        Me.BackColor = DBigCalculator.BackColor
        Dim wFColorTag As Color = DBigCalculator.FColorTag

        lbMaker.ForeColor = wFColorTag

        ' Only the dark red background gets a light pink label.
        If Me.BackColor = Color.FromArgb(192, 0, 0) Then

            lbProcess.ForeColor = Color.FromArgb(255, 192, 192)

        Else

            lbProcess.ForeColor = Color.FromArgb(192, 0, 192)

        End If

    End Sub

    Private Sub ProcessForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        lvProcess.Items.Clear()
    End Sub

End Class
