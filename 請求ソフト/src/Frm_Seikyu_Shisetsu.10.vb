' Handles two buttons on a facility billing form. The fold button toggles the split panel between
' 23 and 123 pixels and clips itself to a triangle that points the way it will move next. The
' recalculation button works on the shared choseigakuShiInfo. It asks for confirmation when the
' grid already has 916 or 917 rows and checks the target month. It then runs an input dialog that
' fills choseigakuShiInfo. Finally it writes those amounts into the dgvSonota rows, adds any rows
' that are absent, and calls SonotaKingakuSet.
Imports System.Windows.Forms
Imports System.Drawing
Imports Npgsql

Partial Public Class Frm_Seikyu_Shisetsu
    Inherits Frm_Base_Main

    ''' <summary>
    ''' The current SplitterDistance is the only state, so the collapsed size of 23 and the expanded
    ''' size of 123 must match the values checked here.
    ''' </summary>
    Private Sub btnFold_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFold.Click
        ' At 23 the panel is collapsed. The handler expands it and draws an upward triangle: apex
        ' at (11,0), base at y=14, 22 pixels wide.
        If SplitContainer1.SplitterDistance = 23 Then
            SplitContainer1.SplitterDistance = 123
            Dim Point1() As Point = _
            {New Point(0, 14), _
             New Point(11, 0), _
             New Point(22, 14)}
            ' One type byte per point in Point1. The region fills the closed shape of the three
            ' points.
            Dim Stype() As Byte = {1, 1, 1}
            Dim myPath As System.Drawing.Drawing2D.GraphicsPath = _
                New System.Drawing.Drawing2D.GraphicsPath(Point1, Stype)
            Me.btnFold.Region = New Region(myPath)
        Else
            ' Any other distance, including one left by dragging the splitter, counts as expanded,
            ' so the panel collapses and the triangle flips to point down.
            SplitContainer1.SplitterDistance = 23
            Dim Point1() As Point = _
            {New Point(0, 0), _
             New Point(11, 14), _
             New Point(22, 0)}
            Dim Stype() As Byte = {1, 1, 1}
            Dim myPath As System.Drawing.Drawing2D.GraphicsPath = _
                New System.Drawing.Drawing2D.GraphicsPath(Point1, Stype)
            Me.btnFold.Region = New Region(myPath)
        End If
    End Sub

    ''' <summary>
    ''' Column 0 of dgvSonota holds the item code. Columns 3, 4 and 5 hold the amount, a deduction
    ''' and the billed amount.
    ''' </summary>
    Private Sub btnHosei_Josei_Keisan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHosei_Josei_Keisan.Click

        Dim row As Integer

        ' A prompt appears only when a 916 or 917 row already exists. Cancel leaves the grid
        ' untouched. A grid without such rows goes straight on.
        For row = 0 To dgvSonota.RowCount - 1
            If Not dgvSonota(0, row).Value = Nothing Then
                If dgvSonota(0, row).Value.ToString().Trim().Substring(0, 3) = "916" Or dgvSonota(0, row).Value.ToString().Trim().Substring(0, 3) = "917" Then
                    If MessageBox.Show("物価高騰対応加算の算定額を再計算します。", "確認", MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = Windows.Forms.DialogResult.Cancel Then
                        Return
                    End If

                    ' Exit For makes several matching rows produce a single prompt.
                    Exit For
                End If

            End If

        Next

        ' Recalculation is allowed only when the target month falls between 2022/04/01 and
        ' 2023/03/31. Any other month gets only an information message.
        If CDate(txtTaishouYM1.Text) >= "2022/04/01" AndAlso CDate(txtTaishouYM1.Text) <= "2023/03/31" Then

            Try


                Dim frmDialog As New Frm_Dialog_Choseigaku_Shi_Input()
                ' The dialog is seeded from choseigakuShiInfo and writes back into it only on OK.
                ' Cancel keeps the previous values.
                frmDialog.initEnchoTimeInfo(choseigakuShiInfo)
                With frmDialog.enchoInfo_In
                    .sTaishouYM = Me.txtTaishouYM1.Text
                    .sShisetsu_Pk = ndrShisetsuData("sisetsukanri_master_pk")
                    .sShisetsu_No = ndrShisetsuData("SHISETSU_NO")
                End With

                Dim dialogOk As Boolean = False
                If frmDialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    frmDialog.setEnchoTimeInfo(choseigakuShiInfo)
                    dialogOk = True
                End If

                frmDialog.Dispose()

                ' Grid updates happen only after OK and with selectFlg set.
                If dialogOk AndAlso choseigakuShiInfo.selectFlg = True Then

                    ' Three flags record which meal-cost rows were overwritten: the combined row,
                    ' 91603 and 91604. Konetsuhi_Edit does the same for the 917 row. The adding
                    ' step below uses them to avoid duplicate rows.
                    Dim Kyusyokuhi1_Edit As Boolean = False
                    Dim Kyusyokuhi1_Click As Boolean = False
                    Dim kyusyokuhi23_Edit As Boolean = False

                    Dim Konetsuhi_Edit As Boolean = False

                    ' For every row with a code, column 5 is recomputed as column 3 minus column
                    ' 4, not just for 916 and 917 rows. For example, 2000 - 500 gives 1500.
                    For row = 0 To dgvSonota.RowCount - 1
                        If Not dgvSonota(0, row).Value = Nothing Then
                            If dgvSonota(0, row).Value.ToString().Substring(0, 3) = "916" Then

                                ' With strKouteiKakakuSbt "03" or "04", the meal cost is split:
                                ' 91603 takes kyushokuhi1 and 91604 takes kyushokuhi23. Other 916
                                ' codes are left alone in that case.
                                If strKouteiKakakuSbt = "03" OrElse strKouteiKakakuSbt = "04" Then
                                    If dgvSonota(0, row).Value.ToString().Substring(0, 5) = "91603" Then
                                        dgvSonota(3, row).Value = KinGakuChk(choseigakuShiInfo.kyushokuhi1)
                                        Kyusyokuhi1_Click = True
                                    ElseIf dgvSonota(0, row).Value.ToString().Substring(0, 5) = "91604" Then
                                        dgvSonota(3, row).Value = KinGakuChk(choseigakuShiInfo.kyushokuhi23)
                                        kyusyokuhi23_Edit = True
                                    End If

                                Else
                                    ' For any other type, the single 916 row takes the sum. For
                                    ' example, 1200 + 800 gives 2000.
                                    dgvSonota(3, row).Value = KinGakuChk(choseigakuShiInfo.kyushokuhi1 + choseigakuShiInfo.kyushokuhi23)
                                    Kyusyokuhi1_Edit = True
                                End If

                            ElseIf dgvSonota(0, row).Value.ToString().Substring(0, 3) = "917" Then
                                dgvSonota(3, row).Value = KinGakuChk(choseigakuShiInfo.konetsuhi)
                                Konetsuhi_Edit = True
                            End If
                            '請求額
                            dgvSonota(5, row).Value = KinGakuChk(CInt(dgvSonota(3, row).Value) - CInt(dgvSonota(4, row).Value))

                        End If
                    Next

                    ' New meal rows are added only when no combined row was updated and at least
                    ' one split row was absent. The total must also be positive.
                    If Kyusyokuhi1_Edit = False Then
                        If Kyusyokuhi1_Click = False OrElse kyusyokuhi23_Edit = False Then
                            If choseigakuShiInfo.kyushokuhi1 + choseigakuShiInfo.kyushokuhi23 > 0 Then

                                If strKouteiKakakuSbt = "03" OrElse strKouteiKakakuSbt = "04" Then
                                    ' Each split row is added only if it was not found and its own
                                    ' amount is above zero. For example, with kyushokuhi1 = 1200
                                    ' and kyushokuhi23 = 0, only 9160300 is added.
                                    If Kyusyokuhi1_Click = False AndAlso choseigakuShiInfo.kyushokuhi1 > 0 Then
                                        dgvSonota.Rows.Add("9160300", "物価高騰対応加算（給食費）", "916", KinGakuChk(choseigakuShiInfo.kyushokuhi1), "0", KinGakuChk(choseigakuShiInfo.kyushokuhi1), "", KYUHU_SONOTA)
                                    End If
                                    If kyusyokuhi23_Edit = False AndAlso choseigakuShiInfo.kyushokuhi23 > 0 Then
                                        dgvSonota.Rows.Add("9160400", "物価高騰対応加算（給食費）", "916", KinGakuChk(choseigakuShiInfo.kyushokuhi23), "0", KinGakuChk(choseigakuShiInfo.kyushokuhi23), "", KYUHU_SONOTA)
                                    End If

                                Else
                                    ' The code is built from the type. Type "01" with 1200 + 800
                                    ' gives row 9160100 with amount 2000, deduction "0" and billed
                                    ' 2000.
                                    dgvSonota.Rows.Add("916" & strKouteiKakakuSbt & "00", "物価高騰対応加算（給食費）", "916", KinGakuChk(choseigakuShiInfo.kyushokuhi1 + choseigakuShiInfo.kyushokuhi23), "0", KinGakuChk(choseigakuShiInfo.kyushokuhi1 + choseigakuShiInfo.kyushokuhi23), "", KYUHU_SONOTA)
                                End If

                            End If
                        End If
                    End If

                    ' The 917 utilities row is added only when none was updated and konetsuhi is
                    ' positive. Its code follows the same 917 + type + 00 pattern.
                    If Konetsuhi_Edit = False And choseigakuShiInfo.konetsuhi > 0 Then
                        dgvSonota.Rows.Add("917" & strKouteiKakakuSbt & "00", "物価高騰対応加算（光熱費）", "917", KinGakuChk(choseigakuShiInfo.konetsuhi), "0", KinGakuChk(choseigakuShiInfo.konetsuhi), "", KYUHU_SONOTA)
                    End If

                    ' Runs after every row is written or added, so it sees the final grid.
                    SonotaKingakuSet()

                End If


            Catch ex As Exception
                ' Any failure, including a target month that CDate cannot parse, is shown to the
                ' user and logged with strUser_Id. The grid may then be left partly updated.
                MessageBox.Show("エラーが発生しました。" + vbCrLf + ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                LogClass.OutDebugLog(strUser_Id + " " + ex.Message, "")
            End Try

        Else
            MessageBox.Show("物価高騰対応加算の計算対象外の期間です。", "確認", MessageBoxButtons.OKCancel, MessageBoxIcon.Information)
        End If

    End Sub

End Class
