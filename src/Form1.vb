' Generates helical thread-milling NC programs from a tool row kept in a CSV file, shows them in
' rtxt_main and saves them to a file on request. Choosing a tool family fills the tool and
' material lists. Choosing a tool loads its row into dat and fills pitch and depth. The depth
' check (Button1) must pass before a material can be chosen, and the material then fills spindle
' speed, feed, pass count and radial step. cmd_calcu validates the form, builds the pass radii in
' rr, and writes a start block, one of eight path routines picked by three switches, and an end
' block. The fields dat, rr, pitch2, zdp, dpthchk and reculf, together with nr, carry state
' between these handlers, so the order in which the user triggers them matters.
Imports System.IO

Public Class Form1

    ''' <summary>
    ''' pitch2 is the thread pitch read from txt_pich1, and zdp is the cutting depth from
    ''' txt_hukasa, a negative Z. cmd_calcu sets both before any path routine reads them. Button1
    ''' also writes zdp when it checks the depth.
    ''' </summary>
    Public pitch2, zdp As Double
    ''' <summary>
    ''' r0 is the outermost pass radius: dat(6) plus the radius correction typed in txt_hrh.
    ''' </summary>
    Public r0 As Double
    ''' <summary>
    ''' rr(0) holds the largest radius and the smaller radii follow it. Every path routine reads
    ''' indices nr-1 down to 0, so the smallest radius is cut first and the full radius last.
    ''' Entries at nr and above keep the values of earlier runs and are not read.
    ''' </summary>
    Public rr(17) As Double
    ''' <summary>
    ''' Columns 0 to 22 of one CSV row, filled by load_dat. The code uses them as follows: 0 is the
    ''' key matched against the tool name, 2 the tool diameter, 3 the divisor in the feed-per-tooth
    ''' formula, 5 the pitch, 6 the radial amount, 7 the pass count, 8 the cut direction, 9 to 20
    ''' three columns per material, 21 the reference r1 and 22 the maximum depth.
    ''' </summary>
    Public dat(23) As String
    ''' <summary>
    ''' fnm is the CSV file name chosen by dbload. tnm is the tool name that load_dat matches
    ''' against the first column.
    ''' </summary>
    Public tnm, ynm, fnm As String
    ''' <summary>
    ''' Becomes true only when Button1's depth check passes. A tool family change, a tool selection
    ''' or any edit of txt_hukasa clears it. cmb_hzai_SelectedIndexChanged refuses to load material
    ''' data while it is false.
    ''' </summary>
    Public dpthchk As Boolean
    ''' <summary>
    ''' Cleared by any edit of txt_rpm2, txt_vf2, txt_kaisu2 or txt_hrh. It is set again by
    ''' Form1_Load, by Button2, or by cmd_calcu when it finds that none of the editable fields
    ''' differs from the loaded values.
    ''' </summary>
    Public reculf As Boolean
    Public cDir As String   ' デフォルトディレクトリの取得

    ''' <summary>
    ''' Sets the start state: absolute output, a full program with header and footer, and the
    ''' arc-based routines (CheckBox1 checked). The material combo starts hidden, because only a
    ''' passed depth check shows it. reculf starts true, so the first calculation does not ask for
    ''' confirmation.
    ''' </summary>
    Private Sub Form1_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Radioabs.Checked = True
        Radiodpn.Checked = True
        Radiomain.Checked = True
        CheckBox1.Checked = True
        TextBox2.Visible = False
        TextBox1.Visible = True
        dpthchk = False
        cmb_hzai.Visible = False
        reculf = True
        cDir = Directory.GetCurrentDirectory()    ' デフォルトディレクトリの取得

    End Sub

    ''' <summary>
    ''' Validates the form, builds the pass radii and writes the whole NC program into rtxt_main.
    ''' Any failed check exits before the first line is written, which leaves the output box empty.
    ''' </summary>
    Private Sub cmd_calcu_Click(sender As System.Object, e As System.EventArgs) Handles cmd_calcu.Click

        Dim a As Integer
        Dim tlrt As Integer

        ' The box is cleared first, because every writer below appends with +=. Without this step
        ' a second run would be added after the first one.
        rtxt_main.Clear()               ' nc出力用RichTex をクリア
        If cmb_mneji.SelectedIndex = -1 Then
            MessageBox.Show("工具が選択されていません。", "ERROR")
            Exit Sub
        End If
        ' Editing the depth hides cmb_hzai, so the Visible test also forces a new depth check
        ' after any depth edit. Or evaluates both sides of the test.
        If cmb_hzai.SelectedIndex = -1 Or cmb_hzai.Visible = False Then
            MessageBox.Show("材質が選択されていません。", "ERROR")
            cmb_hzai.Focus()
            Exit Sub
        End If
        ' Repeats Button1's maximum-depth test on the current text. Double.Parse throws if
        ' txt_hukasa or dat(22) is not numeric.
        If Double.Parse(txt_hukasa.Text) < -1.0 * Double.Parse(dat(22)) Then
            MessageBox.Show("加工深さが工具の最大深さを超えています。", "ERROR")
            txt_hukasa.Focus()
            Exit Sub
        End If

        ' tlrt counts how many of the six editable fields still equal the loaded value, which is 0
        ' for the radius correction. The comparison is on text, so "1000" and "1000.0" count as
        ' different. When all six match nothing was edited, and the confirm button is not required.
        tlrt = 0
        If txt_rpm1.Text = txt_rpm2.Text Then
            tlrt += 1
        End If
        If txt_vf1.Text = txt_vf2.Text Then
            tlrt += 1
        End If
        If txt_kaisu1.Text = txt_kaisu2.Text Then
            tlrt += 1
        End If
        If txt_fz.Text = txt_fz2.Text Then
            tlrt += 1
        End If
        If txt_ae.Text = txt_ae2.Text Then
            tlrt += 1
        End If
        If txt_hrh.Text = "0" Then
            tlrt += 1
        End If
        ' hyouji writes txt_rpm2, txt_vf2, txt_kaisu2 and txt_hrh itself, so their TextChanged
        ' handlers clear reculf even when the user typed nothing. This test puts reculf back so
        ' that an unedited load can still be calculated.
        If tlrt = 6 Then
            reculf = True
        End If
        If reculf = False Then
            MessageBox.Show("入力確定ボタンを押してください。", "ERROR")
            Exit Sub
        End If

        ' The spindle speed is kept from txt_rpm2. Just below, the feed is taken with CInt, which
        ' rounds a fractional feed to a whole number (a tie goes to the even number) and throws on
        ' text that is not numeric.
        rpm2 = txt_rpm2.Text

        '-------------------送り速度補正チェックここから-----------------
        vf2 = CInt(txt_vf2.Text)
        '-------------------送り速度補正チェックここまで-----------------

        r0 = Double.Parse(dat(6)) + Double.Parse(txt_hrh.Text)  ' 半径の求め
        ' Example: with dat(6) = 0.3 and txt_hrh = 0, r0 is 0.3.
        nr = Integer.Parse(txt_kaisu2.Text)       ' 加工回数取得
        ' aez is the radial step between consecutive passes and comes from the edited txt_ae2, not
        ' from txt_ae.
        aez = Double.Parse(txt_ae2.Text)          ' 半径の逃げ量
        ' rr holds 18 radii, and zero cut needs one more slot.
        If nr > 18 Or (CheckBox2.Checked = True And nr > 17) Then
            MessageBox.Show("切込み回数が多すぎます。", "ERROR")
            txt_kaisu2.Focus()
            Exit Sub
        End If

        ' pitch2 and zdp are read again here. These are the values every path routine reads,
        ' whatever Button1 stored earlier.
        pitch2 = Double.Parse(txt_pich1.Text)
        zdp = Double.Parse(txt_hukasa.Text)
        '
        '---------------------------- 第２オネジ半径[ mm]の計算------------------------------

        For i = 0 To nr - 1
            ' Example: r0 = 0.3, aez = 0.05 and nr = 4 give rr = 0.3, 0.25, 0.2, 0.15. Because the
            ' routines run from the last index, the passes go 0.15, 0.2, 0.25 and then 0.3.
            rr(i) = r0 - aez * i
        Next i

        '------------------------------ゼロカット補正チェック処理-----------------------------

        If CheckBox2.Checked = True Then
            ' The loop moves each radius up one slot, starting from the top so that no value is
            ' overwritten before it has been copied. Example: 0.3, 0.25, 0.2 becomes 0.3, 0.3,
            ' 0.25, 0.2.
            For a = nr - 1 To 0 Step -1
                rr(a + 1) = rr(a)
            Next a
            ' Duplicating the full radius in rr(0) and raising nr adds a final pass that repeats
            ' the largest radius.
            rr(0) = rr(1)
            nr += 1
        End If
'
'=================================== スタートプログラムＮＣデータ出力================================

            If Radiomain.Checked = True Then
                ' The depth is passed only so that it can be printed in the program's comment
                ' line.
                st_line(zdp)
            Else
                st_sub_line(zdp)
            End If
            '
            '=================================== インクレＶ－３０補正プログラムＮＣデータ出力===============
            '
            If CheckBox1.Checked = True And Radiodcut.Checked = True And Radioinc.Checked = True Then
                ' The eight conditions cover every combination of CheckBox1, Radiodcut and
                ' Radioinc, so exactly one routine runs. CheckBox1 picks whole G02/G03 arcs over
                ' routines that split each half-turn into 18 straight moves. Radiodcut picks G03
                ' with Z rising from zdp over G02 with Z falling to zdp. Radioinc picks G91
                ' incremental output over absolute output.
                inc_wg03()
            End If
            If CheckBox1.Checked = False And Radiodcut.Checked = True And Radioinc.Checked = True Then
                inc_wg03_g01()
            End If
            If CheckBox1.Checked = True And Radiodcut.Checked = False And Radioinc.Checked = True Then
                inc_wg02()
            End If
            If CheckBox1.Checked = False And Radiodcut.Checked = False And Radioinc.Checked = True Then
                inc_wg02_g01()
            End If
            '
            '=================================== Ｖ－３０補正プログラムＮＣデータ出力=======================
            '
            If CheckBox1.Checked = True And Radiodcut.Checked = True And Radioinc.Checked = False Then
                wg03()
            End If
            If CheckBox1.Checked = False And Radiodcut.Checked = True And Radioinc.Checked = False Then
                wg03_g01()
            End If
            If CheckBox1.Checked = True And Radiodcut.Checked = False And Radioinc.Checked = False Then
                wg02()
            End If
            If CheckBox1.Checked = False And Radiodcut.Checked = False And Radioinc.Checked = False Then
                wg02_g01()
            End If
            '
            '=================================== エンドプログラムＮＣデータ出力=============================
            '
            If Radiomain.Checked = True Then
                ' The end block has to match the start block: a full program ends with M30, and a
                ' sub-program ends with M99.
                Call en_line()
            Else
                Call en_sub_line()
            End If

        End Sub
    ' 終了ボタンクリック処理
    Private Sub cmd_fin_Click(sender As System.Object, e As System.EventArgs) Handles cmd_fin.Click

        ' Both Form2_Terms_of_service and this form are closed here.
        Form2_Terms_of_service.Close()      ' 利用規約フォームを閉じる
        Me.Close()
    End Sub

    '=================================== Ｖ－３０補正プログラムＮＣデータ出力（右ねじアップカット）サブルーチン===============
    Private Sub wg02()
        '

        Dim out As String
        ' Absolute arc version with Z falling. For each radius, the tool drops to a start height
        ' above zdp, arcs out to X = r, then makes zcnt half-circles around X0 Y0. Each
        ' half-circle lowers Z by half a pitch, and the pass ends with an arc back to X0 and a
        ' retract.
        Dim Revz As Boolean
        Dim zdp2 As Double
        Dim zz As Double
        Dim zcnt As Integer
        Dim icnt As Integer
        '
        ' Ｚの深さデータを算出（上にカットデータ２ピッチ出力）
        zcnt = (-zdp * 2.0) / pitch2      ' カット数の算出
        ' zcnt is an Integer, so the assignment rounds to the nearest whole number (a tie goes to
        ' the even number). Example: zdp = -3 and pitch 0.5 give zcnt 12 and zdp2 = -3 + 12 × 0.25
        ' = 0. Whatever zcnt is, the last half-circle ends at zdp2 - zcnt × pitch/2, which equals
        ' zdp.
        zdp2 = zdp + (zcnt * pitch2 * 0.5)
        If zdp2 < 0 Then
            ' If rounding down left the start below Z0, the code adds one full turn. Example: zdp
            ' = -3.1 with pitch 0.5 gives 12.4, which rounds to 12. zdp2 is then -0.1, so zcnt
            ' becomes 14 and zdp2 becomes 0.4.
            zcnt += 2  ' カット数の補正
            zdp2 = zdp + (zcnt * pitch2 * 0.5)
        End If

        '
        '
        If Radiodpe.Checked = True Then
            ' With Radiodpe checked, every feed value gets a trailing decimal point. Coordinates
            ' always carry one, through the format #0.0####.
            out = "G90G01Z5.0F2000."
        Else
            out = "G90G01Z5.0F2000"
        End If
        Me.rtxt_main.Text += out + vbCrLf
        '
        '--------------------------------第２オネジオネジ角度情報----------------------------------
        '
        For i = nr - 1 To 0 Step -1
            ' Each pass comes down to Z0.3 and then to the start height at F300. The second move
            ' has no G word, so the G01 written just before stays in effect.
            If Radiodpe.Checked = True Then
                out = "G01Z0.3F300."
            Else
                out = "G01Z0.3F300"
            End If
            Me.rtxt_main.Text += out + vbCrLf
            zpos = "Z" + Format(zdp2, "#0.0####")
            If Radiodpe.Checked = True Then
                out = zpos + "F300."
            Else
                out = zpos + "F300"
            End If
            Me.rtxt_main.Text += out + vbCrLf
            ' Lead-in: a half-circle from X0 to X = r with its centre at X = r/2, which brings the
            ' tool onto the cutting circle without a straight plunge into the wall.
            xpos = "X" + Format(rr(i), "#0.0####")
            ipos = "I" + Format(rr(i) / 2, "#0.0####")
            If Radiodpe.Checked = True Then
                out = "G17G02" + xpos + ipos + "F" + vf2 + "."
            Else
                out = "G17G02" + xpos + ipos + "F" + vf2
            End If
            Me.rtxt_main.Text += out + vbCrLf
            ' Revz records the tool's side: False means it is at +r, True means it is at -r.
            Revz = False
            '
            For kai = 1 To zcnt
                If Revz = True Then
                    xpos = "X" + Format(rr(i), "#0.0####")
                    ipos = "I" + Format(rr(i), "#0.0####")
                    Revz = False
                Else
                    xpos = "X" + Format(-rr(i), "#0.0####")
                    ipos = "I" + Format(-rr(i), "#0.0####")
                    Revz = True
                End If
                zpos = "Z" + Format(zdp2 - (pitch2 * 0.5 * kai), "#0.0####")
                out = xpos + zpos + ipos
                Me.rtxt_main.Text += out + vbCrLf
            Next kai
            '
            If Revz = False Then
                ipos = "I" + Format(-rr(i) / 2, "#0.0####")
            Else
                ipos = "I" + Format(rr(i) / 2, "#0.0####")
            End If
            out = "X0." + ipos
            Me.rtxt_main.Text += out + vbCrLf
            '
            '--------------------------------逃げ処理-----------------------------------------------
            out = "G00Z2.5"
            ' After the retract to Z2.5, the next pass begins with its own move down to Z0.3.
            Me.rtxt_main.Text += out + vbCrLf
            '
        Next i
        '
        '
        '
        '------------------------------------ 処理終了位置 -------------------------------------
        '
    End Sub

    ' Ｖ－３０補正プログラムＮＣデータ（左ねじアップカット）サブルーチン
    Private Sub wg02_g01()
        '
        ' *****************************　Ｖ−３０補正プログラムＮＣデータ出力処理******************************
        '
        Dim ypos As String
        ' Same helix as wg02, but each half-turn is split into 18 G01 moves of 10 degrees in X and
        ' Y, with Z dropping by gg on every move. The other path routines repeat this outline of
        ' lead-in arc, helix, exit arc and retract.
        Dim out As String
        Dim Revz As Boolean
        Dim gg As Double
        Dim zltd As Double
        Dim zcnt, zgcnt, icnt, kaz2 As Integer
        '
        ' Ｚの深さデータを算出（上にカットデータ２ピッチ出力）
        zcnt = Math.Abs(Math.Round((zdp * 2.0) / pitch2))
        ' Here zcnt comes from Math.Round, which also rounds a tie to even, and Abs makes it
        ' positive. zltd is then found the same way as zdp2 in wg02, so the helix ends exactly at
        ' zdp.
        zltd = zdp + (zcnt * pitch2 * 0.5)
        If zltd < 0 Then
            zcnt += 2         ' カット数の補正
            zltd = zdp + (zcnt * pitch2 * 0.5)
        End If

        ' gg is the Z change per 10-degree move. 18 moves make half a turn and half a pitch: pitch
        ' 0.5 gives gg ≈ 0.013889.
        gg = (pitch2 / 2) / 18
        '
        If Radiodpe.Checked = True Then
            out = "G90G01Z5.0F2000."
        Else
            out = "G90G01Z5.0F2000"
        End If
        Me.rtxt_main.Text += out + vbCrLf
        Dim zz1, zz2, xx1, xx2, xx3, xx22, zz3, zz33 As Double
        Dim zpos2, zpos3, zpos33 As Double
        Dim xx2a, xx2b, xx3a, xx3b, zz2a, zz2b, zz3a, zz3b As Double
        Dim top, bottom As Boolean
        '

        '
        '--------------------------------第２オネジオネジ角度情報----------------------------------
        '
        For i = nr - 1 To 0 Step -1
            xx1 = 0.0
            xx2 = rr(i)
            xx22 = -rr(i)
            '
            zz1 = 0.0
            zz2 = rr(i)
            zz3 = -rr(i)
            '
            If Radiodpe.Checked = True Then
                out = "Z0.3F300."
            Else
                out = "Z0.3F300"
            End If
            Me.rtxt_main.Text += out + vbCrLf
            zpos = "Z" + Format(zltd, "#0.0####")
            If Radiodpe.Checked = True Then
                out = "G01" + zpos + "F300."
            Else
                out = "G01" + zpos + "F300"
            End If
            Me.rtxt_main.Text += out + vbCrLf
            ' The lead-in arc is the same as in wg02 and leaves the tool at (r, 0).
            xpos = "X" + Format(rr(i), "#0.0####")
            ipos = "I" + Format(rr(i) / 2, "#0.0####")

            If Radiodpe.Checked = True Then
                out = "G17G02" + xpos + ipos + "F" + vf2 + "."
            Else
                out = "G17G02" + xpos + ipos + "F" + vf2
            End If
            Me.rtxt_main.Text += out + vbCrLf

            '
            top = True          ' 上面
            ' zgcnt counts moves across all half-turns of one pass, so Z falls steadily from zltd.
            ' It restarts at 0 for each pass. The G01 prefix is written only on the first move,
            ' because the lead-in left G02 in effect.
            zgcnt = 0
            For kai = 1 To zcnt
                If top = True Then
                    For m = 1 To 18
                        If m < 9 Or m = 9 Then
                            ' This rotates (r, 0) by -10m degrees, which is clockwise. m = 1 gives
                            ' (0.985r, -0.174r), and m = 9 reaches (0, -r).
                            xx2a = (xx2 * Math.Cos(-10 * m * Math.PI / 180) - xx1 * Math.Sin(-10 * m * Math.PI / 180))
                            zz2a = (xx2 * Math.Sin(-10 * m * Math.PI / 180) + xx1 * Math.Cos(-10 * m * Math.PI / 180))
                        Else
                            kaz2 = m - 9
                            ' xx3 is never assigned, so it is 0. These moves rotate (0, -r) on
                            ' clockwise and reach (-r, 0) at m = 18.
                            xx2a = (xx3 * Math.Cos(-10 * kaz2 * Math.PI / 180) - xx22 * Math.Sin(-10 * kaz2 * Math.PI / 180))
                            zz2a = (xx3 * Math.Sin(-10 * kaz2 * Math.PI / 180) + xx22 * Math.Cos(-10 * kaz2 * Math.PI / 180))
                        End If
                        zgcnt += 1
                        zpos2 = zltd - (gg * zgcnt)
                        '
                        If zgcnt = 1 Then
                            xpos = "G01X" + Format(xx2a, "#0.0####")
                        Else
                            xpos = "X" + Format(xx2a, "#0.0####")
                        End If
                        ypos = "Y" + Format(zz2a, "#0.0####")

                        zpos = "Z" + Format(zpos2, "#0.0####")
                        out = xpos + ypos + zpos
                        Me.rtxt_main.Text += out + vbCrLf
                        '
                    Next m
                    ' top = False now means the tool is at (-r, 0).
                    top = False             ' ボトム状態ヘ
                Else
                    'Z切込みを行う
                    For m = 1 To 18
                        If m <= 9 Then
                            ' The second half-turn runs from (-r, 0) through (0, r) at m = 9 and
                            ' back to (r, 0) at m = 18.
                            xx2a = (xx22 * Math.Cos(-10 * m * Math.PI / 180) - xx1 * Math.Sin(-10 * m * Math.PI / 180))
                            zz2a = (xx22 * Math.Sin(-10 * m * Math.PI / 180) + xx1 * Math.Cos(-10 * m * Math.PI / 180))
                        Else
                            kaz2 = m - 9
                            xx2a = (xx3 * Math.Cos(-10 * kaz2 * Math.PI / 180) - xx2 * Math.Sin(-10 * kaz2 * Math.PI / 180))
                            zz2a = (xx3 * Math.Sin(-10 * kaz2 * Math.PI / 180) + xx2 * Math.Cos(-10 * kaz2 * Math.PI / 180))
                        End If
                        zgcnt += 1
                        zpos2 = zltd - (gg * zgcnt)
                        '
                        If zgcnt = 1 Then
                            xpos = "G01X" + Format(xx2a, "#0.0####")
                        Else
                            xpos = "X" + Format(xx2a, "#0.0####")
                        End If
                        ypos = "Y" + Format(zz2a, "#0.0####")

                        zpos = "Z" + Format(zpos2, "#0.0####")

                        out = xpos + ypos + zpos
                        Me.rtxt_main.Text += out + vbCrLf
                    Next m
                    top = True      ' トップ状態に
                    '
                End If
                '
            Next kai
            '
            If top = False Then
                ipos = "I" + Format(rr(i) / 2, "#0.0####")
            Else
                ipos = "I" + Format(-rr(i) / 2, "#0.0####")
            End If
            ' G02 is written again here, because the linear moves left G01 in effect.
            out = "G02X0." + ipos
            Me.rtxt_main.Text += out + vbCrLf
            '
            '--------------------------------逃げ処理-----------------------------------------------
            out = "G00Z2.5"
            Me.rtxt_main.Text += out + vbCrLf
            '
            '
        Next i
        '
        '
        '
    End Sub

    ' Ｖ－３０補正プログラムＮＣデータ出力（右ねじダウンカット）サブルーチン
    Private Sub wg03()
        '
        Dim out As String
        ' Absolute arc version with Z rising. Each pass starts at zdp and uses G03 half-circles,
        ' raising Z by half a pitch each. zcnt is the rounded number of half-turns plus 2: zdp =
        ' -3 with pitch 0.5 gives 14, so the last half-circle ends at Z0.5.
        Dim Revz As Boolean
        Dim zz As Double
        Dim zcnt, icnt As Integer
        '
        ' Ｚの深さデータを算出（上にカットデータ２ピッチ出力）
        zcnt = (Math.Abs(Math.Round((zdp * 2.0) / pitch2))) + 2
        '
        If Radiodpe.Checked = True Then
            out = "G90G01Z5.0F2000."
        Else
            out = "G90G01Z5.0F2000"
        End If
        Me.rtxt_main.Text += out + vbCrLf
        '
        '--------------------------------第２オネジオネジ角度情報----------------------------------
        '
        For i = nr - 1 To 0 Step -1
            If Radiodpe.Checked = True Then
                out = "Z0.3F300."
            Else
                out = "Z0.3F300"
            End If
            Me.rtxt_main.Text += out + vbCrLf
            ' Unlike wg02, the tool goes straight to zdp, the bottom of the thread, and climbs
            ' from there.
            zpos = "Z" + Format(zdp, "#0.0####")
            If Radiodpe.Checked = True Then
                out = "G01" + zpos + "F300."
            Else
                out = "G01" + zpos + "F300"
            End If
            Me.rtxt_main.Text += out + vbCrLf
            ' The lead-in is a G03 half-circle out to X = r, so the whole pass runs
            ' counter-clockwise.
            xpos = "X" + Format(rr(i), "#0.0####")
            ipos = "I" + Format(rr(i) / 2, "#0.0####")
            If Radiodpe.Checked = True Then
                out = "G17G03" + xpos + ipos + "F" + vf2 + "."
            Else
                out = "G17G03" + xpos + ipos + "F" + vf2
            End If
            Me.rtxt_main.Text += out + vbCrLf
            Revz = False
            '
            For kai = 1 To zcnt
                If Revz = True Then
                    xpos = "X" + Format(rr(i), "#0.0####")
                    ipos = "I" + Format(rr(i), "#0.0####")
                    Revz = False
                Else
                    xpos = "X" + Format(-rr(i), "#0.0####")
                    ipos = "I" + Format(-rr(i), "#0.0####")
                    Revz = True
                End If
                ' Z = zdp + kai × pitch/2. The G03 from the lead-in stays in effect for these
                ' lines.
                zpos = "Z" + Format(zdp + (pitch2 * 0.5 * kai), "#0.0####")
                out = xpos + zpos + ipos
                Me.rtxt_main.Text += out + vbCrLf
            Next kai
            '
            If Revz = False Then
                ' The exit centre sits between X0 and the side the tool is on, as in wg02.
                ipos = "I" + Format(-rr(i) / 2, "#0.0####")
            Else
                ipos = "I" + Format(rr(i) / 2, "#0.0####")
            End If
            out = "X0." + ipos
            Me.rtxt_main.Text += out + vbCrLf
            '
            '--------------------------------逃げ処理-----------------------------------------------
            out = "G00Z2.5"
            Me.rtxt_main.Text += out + vbCrLf
        Next i
        '
        '
        '
    End Sub

    ' Ｖ－３０補正プログラムＮＣデータ（左ねじダウンカット）サブルーチン
    Private Sub wg03_g01()
        '
        ' *****************************　Ｖ−３０補正プログラムＮＣデータ出力処理******************************
        '
        Dim ypos As String
        ' Segmented form of wg03: 18 G01 moves of 10 degrees per half-turn, counter-clockwise,
        ' with Z rising by gg on every move from zdp.
        Dim out As String
        Dim Revz As Boolean
        Dim gg As Double
        Dim zltd As Double
        Dim zcnt, zgcnt, icnt, kaz2 As Integer
        '
        ' Ｚの深さデータを算出（上にカットデータ２ピッチ出力）
        '
        zcnt = (Math.Abs(Math.Round((zdp * 2.0) / pitch2))) + 2
        ' 18 moves of gg add up to half a pitch, so after zcnt half-turns Z is zdp + zcnt ×
        ' pitch/2, just as in wg03.
        gg = (pitch2 / 2) / 18
        '
        If Radiodpe.Checked = True Then
            out = "G90G01Z5.0F2000."
        Else
            out = "G90G01Z5.0F2000"
        End If
        Me.rtxt_main.Text += out + vbCrLf
        Dim zz1, zz2, xx1, xx2, xx3, xx22, zz3, zz33 As Double
        Dim zpos2, zpos3, zpos33 As Double
        Dim xx2a, xx2b, xx3a, xx3b, zz2a, zz2b, zz3a, zz3b As Double
        Dim top, bottom As Boolean
        '

        '
        '--------------------------------第２オネジオネジ角度情報----------------------------------
        '
        For i = nr - 1 To 0 Step -1
            xx1 = 0.0
            xx2 = rr(i)
            xx22 = -rr(i)
            '
            zz1 = 0.0
            zz2 = rr(i)
            zz3 = -rr(i)

            If Radiodpe.Checked = True Then
                out = "Z0.3F300."
            Else
                out = "Z0.3F300"
            End If
            Me.rtxt_main.Text += out + vbCrLf
            ' Each pass starts at the bottom depth zdp.
            zpos = "Z" + Format(zdp, "#0.0####")
            If Radiodpe.Checked = True Then
                out = "G01" + zpos + "F300."
            Else
                out = "G01" + zpos + "F300"
            End If
            Me.rtxt_main.Text += out + vbCrLf
            xpos = "X" + Format(rr(i), "#0.0####")
            ipos = "I" + Format(rr(i) / 2, "#0.0####")

            If Radiodpe.Checked = True Then
                out = "G17G03" + xpos + ipos + "F" + vf2 + "."
            Else
                out = "G17G03" + xpos + ipos + "F" + vf2
            End If
            Me.rtxt_main.Text += out + vbCrLf
            '
            top = True          ' 上面
            zgcnt = 0
            For kai = 1 To zcnt
                If top = True Then
                    For m = 1 To 18
                        If m < 9 Or m = 9 Then
                            ' This rotates (r, 0) by +10m degrees, which is counter-clockwise, and
                            ' reaches (0, r) at m = 9.
                            xx2a = (xx2 * Math.Cos(10 * m * Math.PI / 180) - xx1 * Math.Sin(10 * m * Math.PI / 180))
                            zz2a = (xx2 * Math.Sin(10 * m * Math.PI / 180) + xx1 * Math.Cos(10 * m * Math.PI / 180))
                        Else
                            kaz2 = m - 9
                            ' zz1 is 0, so this rotates (0, r) on and reaches (-r, 0) at m = 18.
                            xx2a = (zz1 * Math.Cos(10 * kaz2 * Math.PI / 180) - xx2 * Math.Sin(10 * kaz2 * Math.PI / 180))
                            zz2a = (zz1 * Math.Sin(10 * kaz2 * Math.PI / 180) + xx2 * Math.Cos(10 * kaz2 * Math.PI / 180))
                        End If
                        zgcnt = zgcnt + 1
                        ' Z = zdp + gg × zgcnt, rising one gg per move across the whole pass.
                        zpos2 = zdp + (gg * zgcnt)
                        '
                        If zgcnt = 1 Then
                            xpos = "G01X" + Format(xx2a, "#0.0####")
                        Else
                            xpos = "X" + Format(xx2a, "#0.0####")
                        End If
                        ypos = "Y" + Format(zz2a, "#0.0####")

                        zpos = "Z" + Format(zpos2, "#0.0####")

                        out = xpos + ypos + zpos
                        Me.rtxt_main.Text += out + vbCrLf
                        '
                    Next m
                    top = False                 ' ボトム状態
                Else
                    'Z切込みを行う
                    For m = 1 To 18
                        If m < 9 Or m = 9 Then
                            ' The second half-turn starts from (-r, 0), passes (0, -r) at m = 9
                            ' and ends at (r, 0).
                            xx2a = (zz3 * Math.Cos(10 * m * Math.PI / 180) - xx1 * Math.Sin(10 * m * Math.PI / 180))
                            zz2a = (zz3 * Math.Sin(10 * m * Math.PI / 180) + xx1 * Math.Cos(10 * m * Math.PI / 180))
                        Else
                            kaz2 = m - 9
                            xx2a = (zz1 * Math.Cos(10 * kaz2 * Math.PI / 180) - xx22 * Math.Sin(10 * kaz2 * Math.PI / 180))
                            zz2a = (zz1 * Math.Sin(10 * kaz2 * Math.PI / 180) + xx22 * Math.Cos(10 * kaz2 * Math.PI / 180))
                        End If
                        zgcnt = zgcnt + 1
                        zpos2 = zdp + (gg * zgcnt)
                        '
                        If zgcnt = 1 Then
                            xpos = "G01X" + Format(xx2a, "#0.0####")
                        Else
                            xpos = "X" + Format(xx2a, "#0.0####")
                        End If
                        ypos = "Y" + Format(zz2a, "#0.0####")

                        zpos = "Z" + Format(zpos2, "#0.0####")

                        out = xpos + ypos + zpos
                        Me.rtxt_main.Text += out + vbCrLf
                    Next m
                    top = True              ' トップ状態に
                    '
                End If
                '
            Next kai
            '
            If top = False Then
                ipos = "I" + Format(rr(i) / 2, "#0.0####")
            Else
                ipos = "I" + Format(-rr(i) / 2, "#0.0####")
            End If
            ' G03 is written again because the linear moves left G01 in effect. The exit centre is
            ' at ±r/2 on the tool's side.
            out = "G03X0." + ipos
            Me.rtxt_main.Text += out + vbCrLf
            '
            '------------------------------------逃げ処理-----------------------------------------------
            out = "G00Z2.5"
            Me.rtxt_main.Text += out + vbCrLf
            '
            '
        Next i

    End Sub

    '----------------------------------インクレＶ－３０補正プログラム右ねじダウンカットＮＣデータ出力チェック処理------------------------
    '
    Private Sub inc_wg03()
        '
        Dim out As String
        ' Incremental form of wg03. It writes the same absolute path, but every X and Z value is
        ' the change from the last position written.
        Dim Revz As Boolean
        Dim zz As Double
        Dim zcnt, icnt As Integer
        Dim xabs, zabs, zcenter As Double
        Dim oldx, oldz, posx, posz As Double
        '
        oldx = 0.0      ' 初期値をセットする
        oldz = 0.0      ' 初期値をセットする
        ' zcenter holds the last absolute Z written, not a centre. It starts at 50 because
        ' st_line's last line takes the tool to Z50.
        zcenter = 50.0    ' 初期値をセットする
        '
        posz = 5.0
        ' Ｚの深さデータを算出（上にカットデータ２ピッチ出力）
        zcnt = (Math.Abs(Math.Round((zdp * 2.0) / pitch2))) + 2   ' ６月２８日変更
        '
        zabs = posz - zcenter
        ' First move: Z = 5 - 50 = -45 under G91.
        If Radiodpe.Checked = True Then
            out = "G91G01Z" + Format(zabs, "#0.0####") + "F2000."
        Else
            out = "G91G01Z" + Format(zabs, "#0.0####") + "F2000"
        End If
        Me.rtxt_main.Text += out + vbCrLf
        ' The tool is assumed to be at X0, which matches the X0 Y0 move in st_line.
        oldx = 0.0
        zcenter = posz
        '
        '--------------------------------第２オネジオネジ角度情報----------------------------------
        '
        For i = nr - 1 To 0 Step -1
            ' Every move follows the same pattern: compute the absolute target, write target minus
            ' tracker, then set the tracker to the target. A missed update would shift every later
            ' move by the same error.
            posz = 0.3
            zabs = posz - zcenter
            If Radiodpe.Checked = True Then
                out = "Z" + Format(zabs, "#0.0####") + "F300."
            Else
                out = "Z" + Format(zabs, "#0.0####") + "F300"
            End If
            Me.rtxt_main.Text += out + vbCrLf
            zcenter = posz
            ' The first pass's Z0.3 delta is 0.3 - 5 = -4.7, and later passes give 0.3 - 2.5 =
            ' -2.2. The next line then moves by zdp - 0.3.
            posz = zdp
            zabs = posz - zcenter
            zpos = "Z" + Format(zabs, "#0.0####")
            If Radiodpe.Checked = True Then
                out = "G01" + zpos + "F300."
            Else
                out = "G01" + zpos + "F300"
            End If
            Me.rtxt_main.Text += out + vbCrLf
            zcenter = posz
            '
            '
            posx = rr(i)           ' 別の配列に移す
            ' oldx is 0 at the start of every pass, because the exit at the end of each pass
            ' returns it to 0. The lead-in delta is therefore simply r.
            xabs = posx - oldx
            xpos = "X" + Format(xabs, "#0.0####")
            ipos = "I" + Format(rr(i) / 2, "#0.0####")
            If Radiodpe.Checked = True Then
                out = "G17G03" + xpos + ipos + "F" + vf2 + "."
            Else
                out = "G17G03" + xpos + ipos + "F" + vf2
            End If
            Me.rtxt_main.Text += out + vbCrLf
            oldx = posx
            zcenter = posz
            Revz = False
            '
            '--------------------------------カット回数----------------------------------
            '
            For kai = 1 To zcnt
                If Revz = True Then
                    ' The X deltas alternate between -2r and +2r. With r = 0.4 they are X-0.8,
                    ' then X0.8, and so on.
                    posx = rr(i)
                    xabs = posx - oldx
                    xpos = "X" + Format(xabs, "#0.0####")
                    ipos = "I" + Format(rr(i), "#0.0####")
                    Revz = False
                Else
                    posx = -rr(i)
                    xabs = posx - oldx
                    xpos = "X" + Format(xabs, "#0.0####")
                    ipos = "I" + Format(-rr(i), "#0.0####")
                    Revz = True
                End If
                '
                posz = zdp + (pitch2 * 0.5 * kai)
                ' Every Z delta inside the loop is +pitch/2, because the first target is zdp +
                ' pitch/2 and the tracker starts at zdp.
                zabs = posz - zcenter
                zpos = "Z" + Format(zabs, "#0.0####")
                out = xpos + zpos + ipos
                Me.rtxt_main.Text += out + vbCrLf
                zcenter = posz
                oldx = posx               ' 別の配列に移す
            Next kai
            '
            If Revz = False Then
                ipos = "I" + Format(-rr(i) / 2, "#0.0####")
            Else
                ipos = "I" + Format(rr(i) / 2, "#0.0####")
            End If
            ' The exit delta is -oldx, which brings the tool back to absolute X0.
            posx = 0.0
            xabs = posx - oldx
            out = "X" + Format(xabs, "#0.0####") + ipos
            Me.rtxt_main.Text += out + vbCrLf
            zcenter = posz
            oldx = posx
            '
            '------------------------------------逃げ処理-----------------------------------------------
            posz = 2.5
            ' The retract delta is 2.5 minus the last helix Z.
            zabs = posz - zcenter
            out = "G00Z" + Format(zabs, "#0.0####")
            Me.rtxt_main.Text += out + vbCrLf
            zcenter = posz
            '
            '
        Next i
        '
        '
        '
    End Sub
    '
    ' インクレＶ−３０補正プログラムＮＣデータ出力処理（左ねじダウンカット）サブルーチン
    Private Sub inc_wg03_g01()
        '
        Dim ypos As String
        ' Incremental form of wg03_g01. It tracks X, Y and Z and writes each 10-degree move as the
        ' change from the previous one.
        Dim out As String
        Dim gg, gx, gz As Double
        Dim xx, zz, xx1, xx11, xx2, xx22, xx3, zz1, zz11, zz2, zz22, zz3, zz33 As Double
        Dim zpos2, zpos3, zpos33 As Double
        Dim xx2a, xx2b, xx3a, xx3b, zz2a, zz2b, zz3a, zz3b As Double
        Dim posx, posy, posz As Double
        Dim zcnt, zgcnt, kaz2 As Integer
        Dim ycenter, zcenter As Double
        Dim oldx, oldy, oldz As Double
        Dim xabs, yabs, zabs As Double
        Dim top, bottom As Boolean
        Dim Revz As Boolean
        '
        oldx = 0.0      ' 初期値をセットする
        oldy = 0.0      ' 初期値をセットする
        oldz = 0.0      ' 初期値をセットする
        ' oldx, oldy and zcenter start at X0 Y0 Z50, the position st_line leaves the tool at.
        ycenter = 0.0                              '
        zcenter = 50.0    ' 初期値をセットする
        posx = 0.0      ' 初期値をセットする
        posy = 0.0      ' 初期値をセットする
        posz = 5.0      ' 初期値をセットする


        ' gg here equals (pitch2 / 2) / 18 in the absolute routines.
        gg = (pitch2 * 0.5) / 18
        ' Ｚの深さデータを算出（上にカットデータ２ピッチ出力）
        zcnt = (Math.Abs(Math.Round((zdp * 2.0) / pitch2))) + 2
        ' The first move is 5 - 50 = -45.
        zabs = posz - zcenter
        If Radiodpe.Checked = True Then
            out = "G91G01Z" + Format(zabs, "#0.0####") + "F2000."
        Else
            out = "G91G01Z" + Format(zabs, "#0.0####") + "F2000"
        End If
        Me.rtxt_main.Text += out + vbCrLf
        oldx = posx
        oldy = posy
        zcenter = posz

        '--------------------------------第２オネジオネジ角度情報----------------------------------
        '
        For i = nr - 1 To 0 Step -1
            xx1 = 0.0
            xx2 = rr(i)
            xx22 = -rr(i)
            '
            zz1 = 0.0
            zz2 = rr(i)
            zz3 = -rr(i)
            posz = 0.3
            zabs = posz - zcenter
            If Radiodpe.Checked = True Then
                out = "Z" + Format(zabs, "#0.0####") + "F300."
            Else
                out = "Z" + Format(zabs, "#0.0####") + "F300"
            End If
            Me.rtxt_main.Text += out + vbCrLf
            zcenter = posz
            posz = zdp
            zabs = posz - zcenter
            zpos = "Z" + Format(zabs, "#0.0####")
            If Radiodpe.Checked = True Then
                out = "G01" + zpos + "F300."
            Else
                out = "G01" + zpos + "F300"
            End If
            Me.rtxt_main.Text += out + vbCrLf
            zcenter = posz
            ' The lead-in arc is written as an X delta from X0. It ends on the X axis, so oldy is
            ' not touched.
            posx = rr(i)
            xabs = posx - oldx
            xpos = "X" + Format(xabs, "#0.0####")
            ipos = "I" + Format(rr(i) / 2, "#0.0####")
            If Radiodpe.Checked = True Then
                out = "G17G03" + xpos + ipos + "F" + vf2 + "."
            Else
                out = "G17G03" + xpos + ipos + "F" + vf2
            End If
            Me.rtxt_main.Text += out + vbCrLf
            oldx = posx
            '
            top = True          ' 上面
            zgcnt = 0
            For kai = 1 To zcnt
                If top = True Then
                    For m = 1 To 18
                        If m < 9 Or m = 9 Then
                            xx2a = (xx2 * Math.Cos(10 * m * Math.PI / 180) - xx1 * Math.Sin(10 * m * Math.PI / 180))
                            zz2a = (xx2 * Math.Sin(10 * m * Math.PI / 180) + xx1 * Math.Cos(10 * m * Math.PI / 180))
                        Else
                            kaz2 = m - 9
                            xx2a = (zz1 * Math.Cos(10 * kaz2 * Math.PI / 180) - xx2 * Math.Sin(10 * kaz2 * Math.PI / 180))
                            zz2a = (zz1 * Math.Sin(10 * kaz2 * Math.PI / 180) + xx2 * Math.Cos(10 * kaz2 * Math.PI / 180))
                        End If
                        ' For the first move with r = 0.4, the target is (0.3939, 0.0695). From
                        ' (0.4, 0) this is written as X-0.0061 Y0.0695, with a Z change of gg.
                        zgcnt = zgcnt + 1
                        zpos2 = zdp + (gg * zgcnt)
                        posz = zpos2
                        zz = zpos2
                        posx = xx2a
                        posy = zz2a
                        xabs = posx - oldx
                        '
                        If zgcnt = 1 Then
                            xpos = "G01X" + Format(xabs, "#0.0####")
                        Else
                            xpos = "X" + Format(xabs, "#0.0####")
                        End If
                        yabs = posy - oldy
                        zabs = posz - zcenter
                        ypos = "Y" + Format(yabs, "#0.0####")
                        zpos = "Z" + Format(zabs, "#0.0####")

                        out = xpos + ypos + zpos
                        Me.rtxt_main.Text += out + vbCrLf
                        '
                        oldx = posx
                        oldy = posy
                        zcenter = posz
                        '
                    Next m
                    top = False                 ' ボトム状態
                Else
                    'Z切込みを行う
                    For m = 1 To 18
                        If m < 9 Or m = 9 Then
                            ' The second half-turn runs from (-r, 0) through (0, -r) to (r, 0), as
                            ' in wg03_g01.
                            xx2a = (zz3 * Math.Cos(10 * m * Math.PI / 180) - xx1 * Math.Sin(10 * m * Math.PI / 180))
                            zz2a = (zz3 * Math.Sin(10 * m * Math.PI / 180) + xx1 * Math.Cos(10 * m * Math.PI / 180))
                        Else
                            kaz2 = m - 9
                            xx2a = (zz1 * Math.Cos(10 * kaz2 * Math.PI / 180) - xx22 * Math.Sin(10 * kaz2 * Math.PI / 180))
                            zz2a = (zz1 * Math.Sin(10 * kaz2 * Math.PI / 180) + xx22 * Math.Cos(10 * kaz2 * Math.PI / 180))
                        End If
                        zgcnt = zgcnt + 1
                        zpos2 = zdp + (gg * zgcnt)
                        posz = zpos2
                        zz = zpos2
                        posx = xx2a
                        posy = zz2a
                        xabs = posx - oldx
                        '
                        If zgcnt = 1 Then
                            xpos = "G01X" + Format(xabs, "#0.0####")
                        Else
                            xpos = "X" + Format(xabs, "#0.0####")
                        End If
                        yabs = posy - oldy
                        zabs = posz - zcenter
                        ypos = "Y" + Format(yabs, "#0.0####")
                        zpos = "Z" + Format(zabs, "#0.0####")

                        out = xpos + ypos + zpos
                        Me.rtxt_main.Text += out + vbCrLf
                        oldx = posx
                        oldy = posy
                        zcenter = posz
                        '
                    Next m
                    top = True              ' トップ状態に
                    '
                End If
                '
            Next kai
            '
            If top = False Then
                ' The tool ends at (-r, 0) or (r, 0), and the exit centre sits at ±r/2 on that
                ' side.
                ipos = "I" + Format(rr(i) / 2, "#0.0####")
            Else
                ipos = "I" + Format(-rr(i) / 2, "#0.0####")
            End If
            posx = 0.0
            xabs = posx - oldx
            ' The exit returns to absolute X0 with a delta of -oldx. Y needs no delta because the
            ' tool already stands on the X axis.
            out = "G03X" + Format(xabs, "#0.0####") + ipos
            Me.rtxt_main.Text += out + vbCrLf
            oldx = posx
            '
            '------------------------------------逃げ処理-----------------------------------------------
            posz = 2.5
            zabs = posz - zcenter
            out = "G00Z" + Format(zabs, "#0.0####")
            Me.rtxt_main.Text += out + vbCrLf
            zcenter = posz
            '
            '
        Next i
        '
        '
        '
    End Sub
    '
    ' インクレＶ－３０補正プログラムＮＣデータ出力処理（右ねじアップカット）サブルーチン
    Private Sub inc_wg02()
        '
        Dim out As String
        ' Incremental form of wg02: G02 half-circles with Z falling half a pitch each, from zdp2
        ' down to zdp.
        Dim Revz As Boolean
        Dim zz, xx1, xx11, xx22, xx2, xx2a, xx2b, zz1, zz11, zz22, zz2, zz2a, zz2b, zltd As Double
        Dim xx, xx3a, xx3b, zz3a, zz3b, ii, jj, zcnt, zgcnt, kai, kaz2, icnt As Integer
        Dim zdp2, gg, gx, gz As Double
        Dim ycenter, zcenter As Double
        Dim oldx, oldy, oldz, posx, posy, posz As Double
        Dim xabs, yabs, zabs As Double
        Dim top, bottom As Boolean
        '
        oldx = 0.0
        oldz = 0.0
        zcenter = 50.0
        posx = 0.0      ' 初期値をセットする
        posy = 0.0      ' 初期値をセットする
        posz = 5.0      ' 初期値をセットする
        ' Ｚの深さデータを算出（上にカットデータ２ピッチ出力）
        zcnt = (-zdp * 2.0) / pitch2      ' カット数の算出
        ' The Integer assignment rounds as in wg02. Example: zdp = -3.1 with pitch 0.5 gives zcnt
        ' 12 and zdp2 -0.1, so the correction below raises zcnt to 14 and zdp2 to 0.4.
        zdp2 = zdp + (zcnt * pitch2 * 0.5)
        If zdp2 < 0 Then
            zcnt += 2  ' カット数の補正
            zdp2 = zdp + (zcnt * pitch2 * 0.5)
        End If

        '
        zabs = posz - zcenter
        If Radiodpe.Checked = True Then
            out = "G91G01Z" + Format(zabs, "#0.0####") + "F2000."
        Else
            out = "G91G01Z" + Format(zabs, "#0.0####") + "F2000"
        End If
        Me.rtxt_main.Text += out + vbCrLf
        ' From here on, zcenter tracks the absolute Z of the last line written.
        zcenter = posz

        '--------------------------------第２オネジオネジ角度情報----------------------------------
        '
        For i = nr - 1 To 0 Step -1
            ' Unlike inc_wg03, this move names G01 explicitly.
            posz = 0.3
            zabs = posz - zcenter
            If Radiodpe.Checked = True Then
                out = "G01Z" + Format(zabs, "#0.0####") + "F300."
            Else
                out = "G01Z" + Format(zabs, "#0.0####") + "F300"
            End If
            Me.rtxt_main.Text += out + vbCrLf
            zcenter = posz
            ' The delta from Z0.3 to the start height is zdp2 - 0.3.
            posz = zdp2
            zabs = posz - zcenter
            zpos = "Z" + Format(zabs, "#0.0####")
            If Radiodpe.Checked = True Then
                out = zpos + "F300."
            Else
                out = zpos + "F300"
            End If
            Me.rtxt_main.Text += out + vbCrLf
            zcenter = posz
            posx = rr(i)
            xabs = posx - oldx
            xpos = "X" + Format(xabs, "#0.0####")
            ipos = "I" + Format(rr(i) / 2, "#0.0####")
            If Radiodpe.Checked = True Then
                out = "G17G02" + xpos + ipos + "F" + vf2 + "."
            Else
                out = "G17G02" + xpos + ipos + "F" + vf2
            End If
            Me.rtxt_main.Text += out + vbCrLf
            oldx = posx
            '
            Revz = False
            '
            For kai = 1 To zcnt
                ' The X deltas alternate between -2r and +2r, starting from +r after the lead-in.
                If Revz = True Then
                    posx = rr(i)
                    xabs = posx - oldx
                    xpos = "X" + Format(xabs, "#0.0####")
                    ipos = "I" + Format(rr(i), "#0.0####")
                    Revz = False
                    oldx = posx
                Else
                    posx = -rr(i)
                    xabs = posx - oldx
                    xpos = "X" + Format(xabs, "#0.0####")
                    ipos = "I" + Format(-rr(i), "#0.0####")
                    Revz = True
                    oldx = posx
                End If
                '
                posz = zdp2 - (pitch2 * 0.5 * kai)
                ' Every Z delta inside the loop is -pitch/2.
                zabs = posz - zcenter
                zpos = "Z" + Format(zabs, "#0.0####")
                out = xpos + zpos + ipos
                Me.rtxt_main.Text += out + vbCrLf
                zcenter = posz
            Next kai
            '
            If Revz = False Then
                ipos = "I" + Format(-rr(i) / 2, "#0.0####")
            Else
                ipos = "I" + Format(rr(i) / 2, "#0.0####")
            End If
            ' The exit delta is -oldx, which brings the tool back to X0 for the next pass's
            ' lead-in.
            posx = 0.0
            xabs = posx - oldx
            out = "X" + Format(xabs, "#0.0####") + ipos
            Me.rtxt_main.Text += out + vbCrLf
            oldx = posx
            '
            '------------------------------------逃げ処理-----------------------------------------------
            posz = 2.5
            zabs = posz - zcenter
            out = "G00Z" + Format(zabs, "#0.0####")
            Me.rtxt_main.Text += out + vbCrLf
            zcenter = posz

        Next i

    End Sub
    '
    ' インクレＶ−３０補正プログラムＮＣデータ出力処理（左ねじアップカット）サブルーチン
    Private Sub inc_wg02_g01()
        '
        Dim ypos As String
        ' Incremental form of wg02_g01: clockwise 10-degree moves with Z falling by gg, written as
        ' X, Y and Z deltas.
        Dim out As String
        Dim gg, gx, gz As Double
        Dim xx, zz, xx1, xx11, xx2, xx22, xx3, zz1, zz11, zz2, zz22, zz3, zz33 As Double
        Dim zpos2, zpos3, zpos33 As Double
        Dim xx2a, xx2b, xx3a, xx3b, zz2a, zz2b, zz3a, zz3b As Double
        Dim zcnt, zgcnt, icnt, i, kaz2 As Integer
        Dim zth, zltd, zcap As Double
        Dim oldx, oldy, oldz, posx, posy, posz As Double
        Dim ycenter, zcenter As Double
        Dim xabs, yabs, zabs As Double
        Dim top, bottom As Boolean
        Dim Revz As Boolean
        '
        ' Ｚの深さデータを算出（上にカットデータ２ピッチ出力）
        zcnt = Math.Abs(Math.Round((zdp * 2.0) / pitch2))
        ' zltd is found as in wg02_g01, so the last move ends exactly at zdp.
        zltd = zdp + (zcnt * pitch2 * 0.5)
        If zltd < 0 Then
            zcnt += 2         ' カット数の補正
            zltd = zdp + (zcnt * pitch2 * 0.5)
        End If

        gg = (pitch2 / 2) / 18
        oldx = 0.0      ' 初期値をセットする
        oldy = 0.0      ' 初期値をセットする
        oldz = 0.0      ' 初期値をセットする
        ycenter = 0.0
        ' The trackers start at X0 Y0 Z50, the position st_line leaves the tool at.
        zcenter = 50.0    ' 初期値をセットする
        posx = 0.0      ' 初期値をセットする
        posy = 0.0      ' 初期値をセットする
        posz = 5.0      ' 初期値をセットする
        zabs = posz - zcenter
        If Radiodpe.Checked = True Then
            out = "G91G01Z" + Format(zabs, "#0.0####") + "F2000."
        Else
            out = "G91G01Z" + Format(zabs, "#0.0####") + "F2000"
        End If
        Me.rtxt_main.Text += out + vbCrLf
        oldx = posx
        oldy = posy
        zcenter = posz
        top = True          ' 上面
        '
        '--------------------------------第２オネジオネジ角度情報----------------------------------
        '
        For i = nr - 1 To 0 Step -1
            xx1 = 0.0
            zz1 = 0.0
            xx2 = rr(i)
            zz2 = rr(i)
            zz3 = -rr(i)
            xx22 = -rr(i)
            ' The pass approach is the same as in inc_wg02: Z0.3, then the start height, then a
            ' G02 lead-in to X = r.
            posz = 0.3
            zabs = posz - zcenter
            If Radiodpe.Checked = True Then
                out = "Z" + Format(zabs, "#0.0####") + "F300."
            Else
                out = "Z" + Format(zabs, "#0.0####") + "F300"
            End If
            Me.rtxt_main.Text += out + vbCrLf
            zcenter = posz
            posz = zltd
            zabs = posz - zcenter
            zpos = "Z" + Format(zabs, "#0.0####")
            If Radiodpe.Checked = True Then
                out = "G01" + zpos + "F300."
            Else
                out = "G01" + zpos + "F300"
            End If
            Me.rtxt_main.Text += out + vbCrLf
            zcenter = posz
            posx = rr(i)
            xabs = posx - oldx
            xpos = "X" + Format(xabs, "#0.0####")
            ipos = "I" + Format(rr(i) / 2, "#0.0####")

            If Radiodpe.Checked = True Then
                out = "G17G02" + xpos + ipos + "F" + vf2 + "."
            Else
                out = "G17G02" + xpos + ipos + "F" + vf2
            End If
            Me.rtxt_main.Text += out + vbCrLf
            oldx = posx
            '
            top = True          ' 上面
            ' zgcnt restarts at 0 for each pass, so Z falls from zltd and the G01 prefix appears
            ' only on the first move.
            zgcnt = 0
            For kai = 1 To zcnt
                If top = True Then
                    For m = 1 To 18
                        If m < 9 Or m = 9 Then
                            ' This rotates (r, 0) clockwise and reaches (0, -r) at m = 9.
                            xx2a = (xx2 * Math.Cos(-10 * m * Math.PI / 180) - xx1 * Math.Sin(-10 * m * Math.PI / 180))
                            zz2a = (xx2 * Math.Sin(-10 * m * Math.PI / 180) + xx1 * Math.Cos(-10 * m * Math.PI / 180))
                        Else
                            kaz2 = m - 9
                            ' xx3 is never assigned and stays 0, so the quarter from (0, -r) to
                            ' (-r, 0) depends only on xx22.
                            xx2a = (xx3 * Math.Cos(-10 * kaz2 * Math.PI / 180) - xx22 * Math.Sin(-10 * kaz2 * Math.PI / 180))
                            zz2a = (xx3 * Math.Sin(-10 * kaz2 * Math.PI / 180) + xx22 * Math.Cos(-10 * kaz2 * Math.PI / 180))
                        End If
                        zgcnt += 1
                        zpos2 = zltd - (gg * zgcnt)
                        posz = zpos2
                        zz = zpos2
                        posx = xx2a
                        posy = zz2a
                        ' Each move writes target minus the previous target, and the three
                        ' trackers are updated right after.
                        xabs = posx - oldx
                        '
                        If zgcnt = 1 Then
                            xpos = "G01X" + Format(xabs, "#0.0####")
                        Else
                            xpos = "X" + Format(xabs, "#0.0####")
                        End If
                        yabs = posy - oldy
                        zabs = posz - zcenter
                        ypos = "Y" + Format(yabs, "#0.0####")
                        zpos = "Z" + Format(zabs, "#0.0####")

                        out = xpos + ypos + zpos
                        Me.rtxt_main.Text += out + vbCrLf
                        '
                        oldx = posx
                        oldy = posy
                        zcenter = posz
                    Next m
                    top = False             ' ボトム状態ヘ
                Else
                    'Z切込みを行う
                    For m = 1 To 18
                        If m < 9 Or m = 9 Then
                            ' The second half-turn runs from (-r, 0) through (0, r) to (r, 0).
                            xx2a = (zz3 * Math.Cos(-10 * m * Math.PI / 180) - xx1 * Math.Sin(-10 * m * Math.PI / 180))
                            zz2a = (zz3 * Math.Sin(-10 * m * Math.PI / 180) + xx1 * Math.Cos(-10 * m * Math.PI / 180))
                        Else
                            kaz2 = m - 9
                            xx2a = (xx3 * Math.Cos(-10 * kaz2 * Math.PI / 180) - xx2 * Math.Sin(-10 * kaz2 * Math.PI / 180))
                            zz2a = (xx3 * Math.Sin(-10 * kaz2 * Math.PI / 180) + xx2 * Math.Cos(-10 * kaz2 * Math.PI / 180))
                        End If
                        zgcnt += 1
                        zpos2 = zltd - (gg * zgcnt)
                        posz = zpos2
                        zz = zpos2
                        posx = xx2a
                        posy = zz2a
                        xabs = posx - oldx
                        '
                        If zgcnt = 1 Then
                            xpos = "G01X" + Format(xabs, "#0.0####")
                        Else
                            xpos = "X" + Format(xabs, "#0.0####")
                        End If
                        yabs = posy - oldy
                        zabs = posz - zcenter
                        ypos = "Y" + Format(yabs, "#0.0####")
                        zpos = "Z" + Format(zabs, "#0.0####")
                        out = xpos + ypos + zpos
                        Me.rtxt_main.Text += out + vbCrLf
                        '
                        oldx = posx
                        oldy = posy
                        zcenter = posz
                        '
                    Next m
                    top = True                  ' トップ状態に
                    '
                End If
                '
            Next kai
            '
            If top = False Then
                ipos = "I" + Format(rr(i) / 2, "#0.0####")
            Else
                ipos = "I" + Format(-rr(i) / 2, "#0.0####")
            End If
            posx = 0.0
            xabs = posx - oldx

            ' G02 is written again because the linear moves left G01 in effect. The X delta
            ' returns the tool to X0.
            out = "G02X" + Format(xabs, "#0.0####") + ipos
            Me.rtxt_main.Text += out + vbCrLf
            oldx = posx
            '
            '------------------------------------逃げ処理-----------------------------------------------
            posz = 2.5
            zabs = posz - zcenter
            out = "G00Z" + Format(zabs, "#0.0####")
            Me.rtxt_main.Text += out + vbCrLf
            zcenter = posz
        Next i

    End Sub
    '
    Private Sub cmd_out_Click(sender As System.Object, e As System.EventArgs) Handles cmd_out.Click
        ' With nothing calculated there is nothing to save, so the user gets a warning instead of
        ' a dialog.
        If rtxt_main.Text = "" Then
            MsgBox("データがありません!!　　", MsgBoxStyle.Exclamation, "入力エラー")
        Else
            ' 保存先の初期フォルダ（デスクトップ）
            SaveFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.Desktop

            ' ダイアログボックスの表示
            If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                '　選択されたファイルのパスを取得
                Dim strFileName As String = SaveFileDialog1.FileName

                ' OpenMode.Output replaces any existing file. Print writes the text as it stands
                ' and adds no line end of its own. FileClose() without arguments closes every file
                ' opened through FileOpen.
                Dim intFileNum As Integer = FreeFile()
                FileOpen(intFileNum, strFileName, OpenMode.Output)
                Print(intFileNum, rtxt_main.Text)
                FileClose()
            End If
        End If
    End Sub
    ''' <summary>
    ''' CheckedChanged fires both when this option is checked and when it is unchecked, and the body
    ''' does not test Checked. It refills the tool list and the material list and clears the depth
    ''' check. Unlike the other two family handlers, it leaves cmb_hzai's visibility as it is.
    ''' </summary>
    Private Sub Radiotm_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Radiotm.CheckedChanged

        Dim zz As Double

        cmb_mneji.Text = ""
        cmb_mneji.Items.Clear()
        cmb_hzai.Text = ""
        ' A different family means a different tool and a different maximum depth, so the depth
        ' has to be checked again.
        dpthchk = False
        With cmb_mneji.Items
            .Add("M1")
            .Add("M1.1")
            .Add("M1.2")
            .Add("M1.4")
            .Add("M1.6")
            .Add("M1.7")
            .Add("M1.8")
            .Add("M2")
            .Add("M2.3")
            .Add("M2.5")
            .Add("M2.6")
            .Add("M3")
            .Add("M4")
            .Add("M5")
            .Add("M6")
        End With
        ' cmb_mneji_SelectedIndexChanged fills this same material list again once a tool is
        ' chosen.
        cmb_hzai.Items.Clear()
        With cmb_hzai.Items
            .Add("SUS304")
            .Add("S50C")
            .Add("A5052")
            .Add("Ti-6Al-4V")
        End With
    End Sub

    '------------------------------　工具種類ミニチュア　-------------------------------------
    Private Sub Radiots_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Radiots.CheckedChanged
        ' This handler does the same work for the second tool family, whose fourth material
        ' differs from the first family's. It also hides cmb_hzai.
        Dim zz As Double

        cmb_mneji.Text = ""
        cmb_mneji.Items.Clear()
        cmb_hzai.Text = ""
        dpthchk = False
        With cmb_mneji.Items
            .Add("S0.1")
            .Add("S0.2")
            .Add("S0.3")
            .Add("S0.4")
            .Add("S0.5")
            .Add("S0.6")
            .Add("S0.8")
            .Add("S1.0")
            .Add("S1.0 Long Type")
            .Add("S1.2")
            .Add("S1.2 Long Type")
            .Add("S1.4")
            .Add("S1.4 Long Type")
        End With
        cmb_hzai.Items.Clear()
        With cmb_hzai.Items
            .Add("SUS304")
            .Add("S50C")
            .Add("A5052")
            .Add("純チタン")
        End With
        cmb_hzai.Visible = False
    End Sub

    '-----------------------------　工具種類ユニファイ　-------------------------------------
    Private Sub Radiotu_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles Radiotu.CheckedChanged
        ' This handler does the same work for the third tool family, which has its own tool names
        ' and materials. It also hides cmb_hzai.
        Dim zz As Double

        cmb_mneji.Text = ""
        cmb_mneji.Items.Clear()
        cmb_hzai.Text = ""
        dpthchk = False
        With cmb_mneji.Items
            .Add("No.0-80UNF")
            .Add("No.1-64UNC")
            .Add("No.1-72UNF")
            .Add("No.2-56UNC")
            .Add("No.2-64UNF")
            .Add("No.3-48UNC")
            .Add("No.3-56UNF")
            .Add("No.4-40UNC")
            .Add("No.4-48UNF")
            .Add("No.5-40UNC")
            .Add("No.5-44UNF")
            .Add("No.6-32UNC")
            .Add("No.6-40UNF")
            .Add("No.8-32UNC")
            .Add("No.8-36UNF")
            .Add("No.10-24UNC")
            .Add("No.10-32UNF")
            .Add("No.12-24UNC")
            .Add("No.12-28UNF")
            .Add("1/4-20UNC")
            .Add("1/4-28UNF")
        End With
        cmb_hzai.Items.Clear()
        With cmb_hzai.Items
            .Add("SUS304")
            .Add("Ti-6Al-4V")
            .Add("InconelⓇ718")
            .Add("A7075")
        End With
        cmb_hzai.Visible = False
    End Sub
    Private Sub cmb_mneji_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmb_mneji.SelectedIndexChanged
        ' A new tool invalidates the earlier depth check.
        dpthchk = False
        '
        If cmb_mneji.SelectedIndex = -1 Then
            MessageBox.Show("工具が選択されていません。", "ERROR")
        Else
            cmb_hzai.Text = ""
            ' dbload writes txt_hukasa, and that fires txt_hukasa_TextChanged as well.
            Call dbload()       ' 工具データ入力サブルーチンへ
        End If
        ' The material list is rebuilt from whichever family option is checked. The Else branch
        ' covers the third family and also any state where neither of the first two is checked.
        cmb_hzai.Items.Clear()
        If Radiotm.Checked = True Then
            With cmb_hzai.Items
                .Add("SUS304")
                .Add("S50C")
                .Add("A5052")
                .Add("Ti-6Al-4V")
            End With
        ElseIf Radiots.Checked = True Then
            With cmb_hzai.Items
                .Add("SUS304")
                .Add("S50C")
                .Add("A5052")
                .Add("純チタン")
            End With
        Else
            With cmb_hzai.Items
                .Add("SUS304")
                .Add("Ti-6Al-4V")
                .Add("InconelⓇ718")
                .Add("A7075")
            End With
        End If
        ' The material combo stays hidden until Button1 confirms the new depth.
        cmb_hzai.Visible = False       ' 被削材コンボをの非表示
    End Sub
    '---------------------------------工具データ設定処理-----------------------------
    Private Sub cmb_hzai_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cmb_hzai.SelectedIndexChanged

        '
        If cmb_mneji.SelectedIndex = -1 Then
            MessageBox.Show("工具が選択されていません。", "ERROR")
            cmb_mneji.Focus()
            ' Clearing the items resets the selection, so no material stays chosen without a tool.
            cmb_hzai.Items.Clear()
            Exit Sub
        End If
        ' The checks run in order: a tool must be chosen, then the depth must be checked, then a
        ' material must be chosen. Only after all three is the tool row applied.
        If dpthchk = False Then
            MessageBox.Show("深さチェックがされていません。", "深さチェックエラー")
            Button1.Focus()
            Exit Sub
        End If
        If cmb_hzai.SelectedIndex = -1 Then
            MessageBox.Show("材質が選択されていません。", "ERROR")
            Exit Sub
        End If
        ' hyouji reads the material name to pick which group of dat columns fills the speed and
        ' feed fields.
        hzai = cmb_hzai.Text
        Call hyouji(hzai)

    End Sub
    Private Sub dbload()
        '
        '-------------------工具データファイル取得-------------------------
        '
        fnm = ""
        ' The checked family option picks the file name. If none is checked, fnm stays empty.
        If Radiotm.Checked = True Then
            fnm = "MMTM.csv"            ' 工具データ入力処理
        ElseIf Radiots.Checked = True Then
            fnm = "MMTS.csv"            ' 工具データ入力処理
        ElseIf Radiotu.Checked = True Then
            fnm = "MMTU.csv"            ' 工具データ入力処理
        End If
        tnm = cmb_mneji.Text
        ' load_dat fills dat with the row whose first column equals the chosen tool name.
        Call load_dat(fnm, tnm)
        ' The tool label shows dat(0) for the third family's file and dat(1) for the other two,
        ' followed by the diameter dat(2) and the maximum depth dat(22).
        If fnm = "MMTU.csv" Then
            txt_tool.Text = dat(0) + " " + "φ" + dat(2) + "×" + dat(22)
        Else
            txt_tool.Text = dat(1) + " " + "φ" + dat(2) + "×" + dat(22)
        End If
        hzai = cmb_hzai.Text
        ' The pitch comes from dat(5).
        txt_pich1.Text = dat(5)
        ' The depth defaults to minus the maximum depth, the deepest value Button1 accepts.
        ' Writing it clears dpthchk through the TextChanged handler.
        txt_hukasa.Text = "-" + dat(22)
    End Sub
    ''' <summary>
    ''' Reads the tool file named by ff and copies the first row whose first column equals tm into
    ''' dat. If no row matches, dat keeps the previous tool's values.
    ''' </summary>
    Private Sub load_dat(ff As String, tm As String)
        Dim strFileName As String
        Dim cnt As Integer
        Dim s As String

        My.Application.Info.DirectoryPath.ToString()   ' フォルダーパスの取得(bin\debug)
        '
        ' 絶対パスをしていする（工具データファイル）
        strFileName = cDir + "\DAT\" + ff
        ' cnt is set here and not read anywhere else in this routine.
        cnt = 0                               ' データレコード番号
        ' Encoding.Default reads the file with the system's default code page.
        Dim reader As New StreamReader(strFileName, System.Text.Encoding.Default)
        While reader.EndOfStream <> True
            s = reader.ReadLine()
            ' The line is split on every comma, so a field cannot itself contain a comma.
            Dim list() As String = s.Split(",")
            ' The match is an exact, case-sensitive string comparison, and the loop stops at the
            ' first matching row.
            If list(0) = tm Then    'データ検索の内容をいんプットする
                ' Columns 0 to 22 are copied, so a matching row with fewer than 23 fields throws
                ' IndexOutOfRangeException.
                For i As Integer = 0 To 22
                    dat(i) = list(i)    'csvの列数文ループする。
                Next
                Exit While              'データを読み込めたら、ループを抜ける
            End If
        End While
        reader.Close()                          '読み込み終了
    End Sub
    ' --------------------被削材データ表示処理------------------------
    Private Sub hyouji(zai As String)

        ' dat2 starts at 0, so a material name matching no test below falls back to case 0.
        Dim dat2 As Integer

        If (Radiots.Checked = True) And (zai = "SUS304") Then
            dat2 = 0
        End If
        If (Radiots.Checked = True) And (zai = "S50C") Then
            dat2 = 1
        End If
        If (Radiots.Checked = True) And (zai = "A5052") Then
            dat2 = 2
        End If
        If (Radiots.Checked = True) And (zai = "純チタン") Then
            dat2 = 3
        End If

        If (Radiotm.Checked = True) And (zai = "SUS304") Then
            dat2 = 0
        End If
        If (Radiotm.Checked = True) And (zai = "S50C") Then
            dat2 = 1
        End If
        If (Radiotm.Checked = True) And (zai = "A5052") Then
            dat2 = 2
        End If
        If (Radiotm.Checked = True) And (zai = "Ti-6Al-4V") Then
            dat2 = 3
        End If
        If (Radiotu.Checked = True) And (zai = "SUS304") Then
            dat2 = 0
        End If
        If (Radiotu.Checked = True) And (zai = "Ti-6Al-4V") Then
            dat2 = 1
        End If
        If (Radiotu.Checked = True) And (zai = "InconelⓇ718") Then
            dat2 = 2
        End If
        If (Radiotu.Checked = True) And (zai = "A7075") Then
            dat2 = 3
        End If
        ' Each material uses three columns: speed, feed, and one more at the index passed to
        ' cul_fez. Both copies of speed and feed get the same text, so cmd_calcu can tell later
        ' whether the user edited them.
        Select Case dat2
                '
            Case 0                    '　ＳＵＳ３０４の設定
                txt_rpm1.Text = dat(9)
                txt_rpm2.Text = dat(9)
                txt_vf1.Text = dat(10)
                txt_vf2.Text = dat(10)
                ' cul_fez(11) reads dat(9) and dat(10), the speed and feed written just above.
                Call cul_fez(11)                    ' 一刃送りデータの計算付加
                txt_fz2.Text = txt_fz.Text
            Case 1                    '　S50Cの設定
                txt_rpm1.Text = dat(12)
                txt_rpm2.Text = dat(12)
                txt_vf1.Text = dat(13)
                txt_vf2.Text = dat(13)
                Call cul_fez(14)                    ' 一刃送りデータの計算付加
                txt_fz2.Text = txt_fz.Text
            Case 2                    '　A5052の設定
                txt_rpm1.Text = dat(15)
                txt_rpm2.Text = dat(15)
                txt_vf1.Text = dat(16)
                txt_vf2.Text = dat(16)
                Call cul_fez(17)                    ' 一刃送りデータの計算付加
                txt_fz2.Text = txt_fz.Text
            Case 3                    ' 　 純チタン
                txt_rpm1.Text = dat(18)
                txt_rpm2.Text = dat(18)
                txt_vf1.Text = dat(19)
                txt_vf2.Text = dat(19)
                Call cul_fez(20)                    ' 一刃送りデータの計算付加
                txt_fz2.Text = txt_fz.Text
        End Select
        ' Both pass-count fields get dat(7), and nr is taken from it for the radial step below.
        txt_kaisu1.Text = dat(7)               ' 切込み回数
        txt_kaisu2.Text = dat(7)
        nr = Integer.Parse(txt_kaisu2.Text)       ' 加工回数取得
        '
        '-----------------------------半径補正量データセット-----------------------------
        '
        txt_hrh.Text = 0
        ' txt_hcatch shows dat(21), which is the same value used as ir below.
        txt_hcatch.Text = dat(21)
        ' The column text is converted to a number for this comparison. A value of zero selects
        ' the down-cut option; any other value selects up-cut.
        If dat(8) = 0.0 Then
            Radiodcut.Checked = True
        Else
            Radioucut.Checked = True
        End If
        Dim aei = Double.Parse(dat(6))             ' 加工量
        Dim ir = Double.Parse(dat(21))             ' 参考のｒ１
        Dim hd = Double.Parse(dat(2))              ' 工具径
        Dim hz = Double.Parse(txt_hrh.Text)        ' 半径補正量設定
        ' Example: aei = 0.3, hz = 0, ir = 1.0 and hd = 0.8 give ae = 0.3 - 0.1 = 0.2.
        ae = aei + hz - ((ir - hd) * 0.5)  ' 切込み量の設定
        ' With nr = 4, the radial step aez is 0.05. If nr is 0 the Double division gives no finite
        ' step.
        aez = ae / nr                      ' 半径の逃げ量を求める
        ' Both fields show the same step, so cmd_calcu can tell whether txt_ae2 was edited.
        txt_ae.Text = aez.ToString("#0.#####")
        txt_ae2.Text = aez.ToString("#0.#####")
        '-----------------------------------------------------------------------------
    End Sub
    ' --------------------一刃送りデータの計算処理------------------------
    Private Sub cul_fez(nz As Integer)
        ' Computes feed per tooth as feed / speed / dat(3) and shows it in txt_fz.
        Dim czl As Double
        Dim czz As Double
        Dim cfz As Double

        ' nz - 2 and nz - 1 are the speed and feed columns of the material group that hyouji
        ' chose.
        czl = Double.Parse(dat(nz - 2))
        czz = Double.Parse(dat(nz - 1))
        cfz = Double.Parse(dat(3))
        ' Example: feed 300 at 10000 rpm with dat(3) = 3 gives 0.01.
        Dim cfz1 As Double = czz / czl / cfz
        txt_fz.Text = cfz1.ToString("#0.#####")
    End Sub
    '
    '=================================== スタートプログラムＮＣデータ出力==================================
    '
    Private Sub st_line(zz As Double)
        '
        Dim cp As Integer
        ' Writes the ten header lines of a full program: the program start, a comment naming the
        ' tool, pitch, depth and cut direction, mode resets, a reference return, spindle start,
        ' work offset, and a move to X0 Y0 Z50 with tool length offset.
        Dim icnt As Integer
        Dim cout(10) As String
        Dim ctm As String
        Dim cucut As String
        '
        '-----------------------------------コメント出力-----------------------------------------
        '
        If Radiots.Checked = True Then
            ctm = "(MMTS." + dat(0) + "XP" + dat(5) + "Z"
        ElseIf Radiotm.Checked = True Then
            ctm = "(MMTM." + dat(0) + "XP" + dat(5) + "Z"
        Else
            ctm = "(MMTU." + dat(0) + "XP" + dat(5) + "Z"
        End If
        ' The depth is appended with the format #.##0.
        ctm = ctm + zz.ToString("#.##0")
        If Radiodcut.Checked = True Then
            cucut = "DOWN"
        Else
            cucut = "UP"
        End If
        ctm = ctm + "," + cucut + "," + Today.ToString
        cp = ctm.Length
        cout(0) = "%"
        cout(1) = "O0001"
        ' Today has a zero time part. Cutting the last eight characters before adding ")" removes
        ' a time written as " 0:00:00"; the actual text depends on the current culture's date
        ' format.
        cout(2) = ctm.Substring(0, (cp - 8)) + ")"
        cout(3) = "G17G40G49G80"
        cout(4) = "G91G28Z0."
        cout(5) = "G05P10000"
        ' The spindle speed is taken from the edited txt_rpm2, and M03 starts the spindle
        ' clockwise.
        cout(6) = "S" + txt_rpm2.Text + "M03"
        cout(7) = "G90G54"
        cout(8) = "G00X0.Y0."
        ' The incremental routines assume this Z50, because their Z tracker starts at 50.
        If Radiodpe.Checked = True Then
            cout(9) = "G01G43Z50.H01F2000."
        Else
            cout(9) = "G01G43Z50.H01F2000"
        End If
        ' Indices 0 to 9 are written; cout(10) is never set.
        For icnt = 0 To 9
            Me.rtxt_main.Text += cout(icnt) + vbCrLf
        Next icnt
    End Sub
    ''' <summary>
    ''' Writes only the first three header lines of st_line, with no spindle start, work offset or
    ''' move to Z50, for output used as a sub-program.
    ''' </summary>
    Private Sub st_sub_line(zz As Double)
        '
        Dim cp As Integer
        Dim icnt As Integer
        Dim cout(10) As String
        Dim ctm As String
        Dim cucut As String
        '
        '-----------------------------------コメント出力-----------------------------------------
        '
        If Radiots.Checked = True Then
            ctm = "(MMTS." + dat(0) + "XP" + dat(5) + "Z"
        ElseIf Radiotm.Checked = True Then
            ctm = "(MMTM." + dat(0) + "XP" + dat(5) + "Z"
        Else
            ctm = "(MMTU." + dat(0) + "XP" + dat(5) + "Z"
        End If
        ctm = ctm + zz.ToString("#.##0")
        If Radiodcut.Checked = True Then
            cucut = "DOWN"
        Else
            cucut = "UP"
        End If
        ctm = ctm + "," + cucut + "," + Today.ToString
        cp = ctm.Length
        cout(0) = "%"
        cout(1) = "O0001"
        cout(2) = ctm.Substring(0, (cp - 8)) + ")"
        For icnt = 0 To 2
            Me.rtxt_main.Text += cout(icnt) + vbCrLf
        Next icnt
    End Sub
    ''' <summary>
    ''' Raises the tool to Z50, returns to X0 Y0, cancels the G05 mode and tool length offset, stops
    ''' the spindle, returns Z to reference, and ends the program with M30 and the closing %.
    ''' </summary>
    Private Sub en_line()
        Dim out As String
        Dim ii As Integer
        '
        out = "G90G00Z50."
        Me.rtxt_main.Text += out + vbCrLf
        out = "X0.Y0."
        Me.rtxt_main.Text += out + vbCrLf
        out = "G05P0"
        Me.rtxt_main.Text += out + vbCrLf
        out = "G49"
        Me.rtxt_main.Text += out + vbCrLf
        out = "M05"
        Me.rtxt_main.Text += out + vbCrLf
        out = "G91G28Z0."
        Me.rtxt_main.Text += out + vbCrLf
        out = "M30"
        Me.rtxt_main.Text += out + vbCrLf
        out = "%"
        Me.rtxt_main.Text += out + vbCrLf
    End Sub
    ''' <summary>
    ''' A sub-program ends with M99, which returns to its caller, followed by the closing %.
    ''' </summary>
    Private Sub en_sub_line()
        Dim out As String
        Dim ii As Integer
        '
        out = "M99"
        Me.rtxt_main.Text += out + vbCrLf
        out = "%"
        Me.rtxt_main.Text += out + vbCrLf
    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        ' The radius correction and the tool row are filled in only with a material.
        If cmb_hzai.SelectedIndex = -1 Then
            MessageBox.Show("材質が選択されていません。", "ERROR")
            cmb_hzai.Focus()
            Exit Sub
        End If
        ' Setting reculf here confirms the edits. Writing txt_fz2 and txt_ae2 below does not clear
        ' it again, because those fields have no TextChanged handler here.
        reculf = True
        Dim vz As Double
        Dim vfz As Double
        Dim hvz As Double
        Dim zz As Double
        Dim i As Integer
        '
        '-----------------------------送り速度データの再計算------------------------
        If txt_rpm2.TextLength > 0 Then
            ' Example: feed 300 at 10000 rpm with dat(3) = 3 gives txt_fz2 = 0.01. If the speed
            ' field is empty, focus moves there instead.
            vz = Double.Parse(txt_rpm2.Text)
            hvz = Double.Parse(txt_vf2.Text)
            vfz = Double.Parse(dat(3))
            Dim fz1 As Double = hvz / vz / vfz
            txt_fz2.Text = fz1.ToString("#0.#####")
        Else
            txt_rpm2.Focus()
        End If
        Dim aei = Double.Parse(dat(6))                          ' 加工量
        Dim ir = Double.Parse(dat(21))                          ' 参考のｒ１
        Dim hd = Double.Parse(dat(2))                           ' 工具径
        Dim hz = Double.Parse(txt_hrh.Text)                     ' 半径補正量設定
        ' This uses the same formula as hyouji, but with the edited correction txt_hrh. Example:
        ' hz = 0.02 raises ae from 0.2 to 0.22.
        ae = aei + hz - ((ir - hd) * 0.5)                       ' 切込み量の設定
        If txt_kaisu2.TextLength > 0 Then
            nr = Integer.Parse(txt_kaisu2.Text)                   ' 加工回数取得
            ' The step is split over the edited pass count: 0.22 / 4 = 0.055. txt_ae is left at
            ' the loaded value.
            aez = ae / nr                                      ' 半径の逃げ量を求める
            txt_ae2.Text = aez.ToString("#0.#####")
        Else
            txt_ae2.Focus()
        End If
    End Sub

    ' ------------------------------------------------深さチェック処理Ｖ202-------------------------------------------
    Private Sub Button1_Click_1(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        ' Accepts the depth only if it lies between minus the maximum tool depth and minus one
        ' pitch. Only a passed check sets dpthchk and shows the material combo.
        Dim zl As Double
        If cmb_mneji.SelectedIndex = -1 Then
            MessageBox.Show("工具が選択されていません。", "ERROR")
            cmb_mneji.Focus()
            Exit Sub
        End If
        ' Example: pitch 0.5 with maximum depth 3 accepts depths from -3 to -0.5.
        zl = -1.0 * Double.Parse(dat(5))              ' 1 ピッチ分の深さ取得
        zdp = Double.Parse(txt_hukasa.Text)           ' 加工深さ取得
        '-----------------------　加工深さが工具長さより大きい場合-------------------------------
        If zdp < (-1.0 * Double.Parse(dat(22))) Then
            MessageBox.Show("加工深さが、工具の最大深さを超えています。", "加工深さエラー")
            dpthchk = False
            Exit Sub
        End If
        If zdp > zl Then
            MessageBox.Show("加工深さは、1 ピッチ以上必要です。", "加工深さエラー")
            dpthchk = False
            Exit Sub
        End If

        ' This is the only place that sets dpthchk true and shows the material combo.
        dpthchk = True
        cmb_hzai.Visible = True
    End Sub

    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs)
        With Form2_Terms_of_service
            .WindowState = FormWindowState.Normal
            .Visible = True
        End With
    End Sub

    ''' <summary>
    ''' Shows the terms-of-service form.
    ''' </summary>
    Private Sub Button3_Click_1(sender As System.Object, e As System.EventArgs) Handles Button_to_Terms_of_service.Click
        Form2_Terms_of_service.Show()
    End Sub

    Private Sub txt_hukasa_TextChanged(sender As System.Object, e As System.EventArgs) Handles txt_hukasa.TextChanged
        ' Any depth edit makes the user repeat the depth check before a material can be chosen or
        ' a calculation run.
        dpthchk = False
        cmb_hzai.Visible = False

    End Sub
    ' --------------------------テキスト内容の書き換え判定--------------------------
    Private Sub txt_rpm2_TextChanged(sender As System.Object, e As System.EventArgs) Handles txt_rpm2.TextChanged
        ' Clearing reculf makes cmd_calcu ask for Button2 unless the fields are back at their
        ' loaded values.
        reculf = False
    End Sub

    Private Sub txt_vf2_TextChanged(sender As System.Object, e As System.EventArgs) Handles txt_vf2.TextChanged
        ' Clears reculf on any edit of the feed field.
        reculf = False
    End Sub

    Private Sub txt_kaisu2_TextChanged(sender As System.Object, e As System.EventArgs) Handles txt_kaisu2.TextChanged
        ' Clears reculf on any edit of the pass count, which also changes the radial step Button2
        ' recalculates.
        reculf = False
    End Sub


    Private Sub txt_hrh_TextChanged(sender As System.Object, e As System.EventArgs) Handles txt_hrh.TextChanged
        ' Clears reculf on any edit of the radius correction, which changes both r0 and the radial
        ' step.
        reculf = False
    End Sub
End Class
