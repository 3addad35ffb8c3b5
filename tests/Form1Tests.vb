Imports System.IO
Imports System.Text.RegularExpressions

''' <summary>
''' Drives Form1 end to end through the Ui helpers, asserting control values and the NC text split
''' into blocks.
''' </summary>
Public Class Form1Tests
    <Fact>
    Public Sub StartShowsDefaults()
        Using f = Ui.Open()
            Assert.Equal("ねじ切りプログラムＶ2.1", f.Text)
            Assert.True(f.Radioabs.Checked)
            Assert.True(f.Radiodpn.Checked)
            Assert.True(f.Radiomain.Checked)
            Assert.True(f.CheckBox1.Checked)
        End Using
    End Sub

    <Fact>
    Public Sub SeriesFillsToolAndMaterialLists()
        Using f = Ui.Open()
            f.Radiotm.Checked = True
            ' MMTM lists 15 tools and MMTU lists 21, and each series refills the material list in
            ' its own order.
            Assert.Equal(15, f.cmb_mneji.Items.Count)
            Assert.Equal("Ti-6Al-4V", f.cmb_hzai.Items(3))
            f.Radiotu.Checked = True
            Assert.Equal(21, f.cmb_mneji.Items.Count)
            Assert.Equal("InconelⓇ718", f.cmb_hzai.Items(2))
            f.Radiots.Checked = True
            Assert.Equal("S1.4 Long Type", f.cmb_mneji.Items(12))
            Assert.Equal("純チタン", f.cmb_hzai.Items(3))
        End Using
    End Sub

    <Theory>
    <InlineData("MMTS", "S1.0 Long Type", "S1.0x0.25 Long φ0.7×4", "0.25")>
    <InlineData("MMTM", "M3", "M3x0.5 φ2.1×6", "0.5")>
    <InlineData("MMTU", "No.4-40UNC", "No.4-40UNC φ1.99×5.7", "0.635")>
    Public Sub ToolLoadsItsRow(series As String, tool As String, size As String, pitch As String)
        Using f = Ui.Ready(series, tool)
            Assert.Equal(size, f.txt_tool.Text)
            Assert.Equal(pitch, f.txt_pich1.Text)
            ' The default depth is the negated length after "×" in the size text, so "M3x0.5
            ' φ2.1×6" gives "-6".
            Assert.Equal("-" + size.Substring(size.IndexOf("×") + 1), f.txt_hukasa.Text)
        End Using
    End Sub

    <Fact>
    Public Sub DepthCheckAcceptsDepthInRange()
        Using f = Ui.Ready("MMTM", "M3", "-6")
            Assert.True(f.dpthchk)
            Assert.True(f.cmb_hzai.Visible)
            ' Changing the depth hides the material list again until the depth check is passed
            ' once more.
            f.txt_hukasa.Text = "-0.5"
            Assert.False(f.cmb_hzai.Visible)
            f.Button1.PerformClick()
            Assert.True(f.cmb_hzai.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub MaterialFillsConditions()
        Using f = Ui.Ready("MMTM", "M3", "-1", "S50C")
            Assert.Equal("5310", f.txt_rpm2.Text)
            Assert.Equal("161", f.txt_vf2.Text)
            Assert.Equal("2", f.txt_kaisu2.Text)
            Assert.Equal("0.01011", f.txt_fz.Text)
            Assert.Equal("0.125", f.txt_ae.Text)
            Assert.Equal("2.5", f.txt_hcatch.Text)
            ' S50C on an M3 selects downcut, while A5052 on an M4 selects upcut.
            Assert.True(f.Radiodcut.Checked)
        End Using
        Using f = Ui.Ready("MMTM", "M4", "-1", "A5052")
            Assert.Equal("0.0168", f.txt_fz.Text)
            Assert.Equal("0.11667", f.txt_ae2.Text)
            Assert.True(f.Radioucut.Checked)
        End Using
    End Sub

    <Fact>
    Public Sub ConfirmRecomputesConditions()
        Using f = Ui.Ready("MMTM", "M3", "-1", "SUS304")
            f.txt_rpm2.Text = "4000"
            f.txt_vf2.Text = "120"
            f.txt_kaisu2.Text = "4"
            f.txt_hrh.Text = "0.05"
            f.Button2.PerformClick()
            ' After Button2 the edited speed, feed and pass count drive the recomputed values and
            ' the written blocks.
            Assert.Equal("0.01", f.txt_fz2.Text)
            Assert.Equal("0.075", f.txt_ae2.Text)
            Assert.Empty(Ui.Messages(Sub() f.cmd_calcu.PerformClick()))
            Dim b = Ui.Blocks(f)
            Assert.Contains("S4000M03", b)
            Assert.Contains("G17G03X0.275I0.1375F120", b)
            Assert.Contains("G17G03X0.5I0.25F120", b)
        End Using
    End Sub

    ' M3 at depth -1 in two passes: an upcut helix of 4 half turns goes down from Z0 to -1, a downcut one of
    ' 6 goes up from -1 to 0.5, each as one arc or 18 segments a half turn, and each pass retracts with G00
    ' right after its closing arc. Z words are followed through G90 and G91 from Z50, where the header leaves
    ' the tool.
    <Theory>
    <InlineData(True, True, True)>
    <InlineData(True, True, False)>
    <InlineData(True, False, True)>
    <InlineData(True, False, False)>
    <InlineData(False, True, True)>
    <InlineData(False, True, False)>
    <InlineData(False, False, True)>
    <InlineData(False, False, False)>
    Public Sub CalculateWritesEachPath(abs As Boolean, arcs As Boolean, down As Boolean)
        Using f = Ui.Ready("MMTM", "M3", "-1", "SUS304")
            f.Radioinc.Checked = Not abs
            f.CheckBox1.Checked = arcs
            f.Radioucut.Checked = Not down
            f.cmd_calcu.PerformClick()
            Dim b = Ui.Blocks(f)
            ' Incremental mode reaches the same Z5 from Z50 by moving -45.
            Assert.Contains(If(abs, "G90G01Z5.0F2000", "G91G01Z-45.0F2000"), b)
            Assert.Equal(2, b.Count(Function(l) l.StartsWith(If(down, "G17G03X", "G17G02X"))))
            ' Total half turns over both passes; downcut gives 2*6 = 12.
            Dim halves = 2 * If(down, 6, 4)
            ' Segmented output writes 18 X/Y/Z blocks per half turn, for example 12*18 = 216 for
            ' downcut, and none in arc mode.
            Assert.Equal(If(arcs, 0, halves * 18), b.Count(Function(l) l.Contains("Y") And l.Contains("Z")))
            Assert.Equal(If(arcs, halves, 0), b.Count(Function(l) l.Contains("I") And l.Contains("Z")))
            ' z follows the modal G90/G91 state from Z50, low keeps the deepest Z reached, and
            ' last holds the previous block.
            Dim z = 50.0, inc = False, low = 50.0, last = ""
            Dim ends As New List(Of Double)
            ' Parenthesised comments are skipped because the header comment contains "Z-1.000",
            ' which would otherwise be read as a move.
            For Each l In b.Where(Function(x) Not x.StartsWith("("))
                If l.StartsWith("G00Z") Then
                    ' The block before each retract must be a closing arc with only X and I, so
                    ' the retract leaves from that arc's height.
                    Assert.Matches("^(G0[23])?X-?[0-9.]+I-?[0-9.]+$", last)
                    ends.Add(z)
                End If
                last = l
                If l.Contains("G91") Then inc = True
                If l.Contains("G90") Then inc = False
                Dim m = Regex.Match(l, "Z(-?[0-9.]+)")
                ' Under G91 a Z word adds to the current height, and under G90 it replaces it; for
                ' example, G91 Z-45.0 at 50 gives 5.
                If m.Success Then z = If(inc, z, 0) + Double.Parse(m.Groups(1).Value)
                low = Math.Min(low, z)
            Next
            Assert.Equal(2, ends.Count)
            ' Downcut retracts at 0.5 and upcut at -1, compared to 3 decimals.
            Assert.All(ends, Sub(e) Assert.Equal(If(down, 0.5, -1.0), e, 3))
            Assert.Equal(-1.0, low, 3)
        End Using
    End Sub

    <Fact>
    Public Sub CalculateWritesMainOrSubProgram()
        Using f = Ui.Ready("MMTM", "M3", "-1", "SUS304")
            f.cmd_calcu.PerformClick()
            Dim b = Ui.Blocks(f)
            ' The header holds series, tool, pitch, depth to three decimals, direction and today's
            ' date.
            Assert.Equal({"%", "O0001", "(MMTM.M3XP0.5Z-1.000,DOWN," + Today.ToString("yyyy/MM/dd") + ")", "G17G40G49G80"}, b.Take(4))
            ' The seventh block starts the spindle at SUS304's speed for the M3.
            Assert.Equal("S3790M03", b(6))
            Assert.Equal({"G91G28Z0.", "M30", "%"}, b.Skip(b.Length - 3))
            f.Radiosub.Checked = True
            f.cmd_calcu.PerformClick()
            b = Ui.Blocks(f)
            ' A subprogram drops the main header, so the approach becomes the fourth block and the
            ' text ends with M99.
            Assert.Equal("G90G01Z5.0F2000", b(3))
            Assert.Equal({"G00Z2.5", "M99", "%"}, b.Skip(b.Length - 3))
        End Using
    End Sub

    <Fact>
    Public Sub DecimalPointWritesFeedsWithPoint()
        Using f = Ui.Ready("MMTM", "M3", "-1", "SUS304")
            f.Radiodpe.Checked = True
            f.cmd_calcu.PerformClick()
            Dim b = Ui.Blocks(f)
            ' Decimal-point mode adds a trailing point to each feed word, giving F96. where the
            ' default mode writes F96.
            Assert.Contains("G01G43Z50.H01F2000.", b)
            Assert.Contains("G01Z-1.0F300.", b)
            Assert.Contains("G17G03X0.45I0.225F96.", b)
        End Using
    End Sub

    <Fact>
    Public Sub ZeroCutAddsPassAtFullRadius()
        Using f = Ui.Ready("MMTM", "M3", "-1", "SUS304")
            f.CheckBox2.Checked = True
            f.cmd_calcu.PerformClick()
            Dim b = Ui.Blocks(f)
            ' The added pass brings the retract count to three and repeats the full-radius X0.45
            ' arc.
            Assert.Equal(3, b.Count(Function(l) l = "G00Z2.5"))
            Assert.Equal(1, b.Count(Function(l) l = "G17G03X0.325I0.1625F96"))
            Assert.Equal(2, b.Count(Function(l) l = "G17G03X0.45I0.225F96"))
        End Using
    End Sub

    <Fact>
    Public Sub OutputSavesTextToChosenFile()
        ' The path uses a unique temporary name, so runs never collide.
        Dim path = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString() + ".nc")
        Using f = Ui.Ready("MMTM", "M3", "-1", "SUS304")
            f.cmd_calcu.PerformClick()
            ' The save dialog blocks cmd_out's click, so this timer fills the empty editable
            ' file-name box on each other open form and presses Save.
            Dim t As New Timer With {.Interval = 200}
            AddHandler t.Tick, Sub()
                                   t.Stop()
                                   For Each w In Application.OpenForms.Cast(Of Form)().Where(Function(x) x IsNot f).ToList()
                                       Dim all = w.Controls.Cast(Of Control)()
                                       all.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown And c.Text = "").Text = path
                                       all.OfType(Of Button)().First(Function(c) c.Text = "Save").PerformClick()
                                   Next
                               End Sub
            t.Start()
            f.cmd_out.PerformClick()
            t.Dispose()
            Assert.Equal(f.rtxt_main.Text, File.ReadAllText(path))
        End Using
        File.Delete(path)
    End Sub

    <Fact>
    Public Sub TermsOpenAndExitClosesAll()
        ' The form is not in a Using block because cmd_fin disposes it.
        Dim f = Ui.Open()
        f.Button_to_Terms_of_service.PerformClick()
        Dim terms = Application.OpenForms.OfType(Of Form2_Terms_of_service)().Single()
        Assert.Equal("利用規約", terms.Text)
        Assert.True(terms.Visible)
        f.cmd_fin.PerformClick()
        ' Closing the main window also disposes the terms window.
        Assert.True(terms.IsDisposed)
        Assert.True(f.IsDisposed)
    End Sub
End Class
