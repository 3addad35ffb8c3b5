''' <summary>
''' Checks that Form1 refuses incomplete or out-of-range input by asserting the exact texts of the
''' message boxes that Ui.Messages closes. A missing tool or material is reported first. Edited
''' conditions must be confirmed before any NC text is written. Depth is checked against both the
''' tool's length and one pitch.
''' </summary>
Public Class ErrorTests
    <Fact>
    Public Sub CalculateRefusesMissingInputs()
        Using f = Ui.Ready("MMTM", Nothing)
            Assert.Equal({"工具が選択されていません。"}, Ui.Messages(Sub() f.cmd_calcu.PerformClick()))
        End Using
        Using f = Ui.Ready("MMTM", "M3")
            Assert.Equal({"材質が選択されていません。"}, Ui.Messages(Sub() f.cmd_calcu.PerformClick()))
        End Using
        Using f = Ui.Ready("MMTM", "M3", "-1")
            Assert.Equal({"材質が選択されていません。"}, Ui.Messages(Sub() f.cmd_calcu.PerformClick()))
        End Using
        Using f = Ui.Ready("MMTM", "M3", "-1", "SUS304")
            f.txt_vf2.Text = "100"
            ' Editing a condition after picking the material, without confirming, blocks the
            ' calculation and leaves the text empty.
            Assert.Equal({"入力確定ボタンを押してください。"}, Ui.Messages(Sub() f.cmd_calcu.PerformClick()))
            Assert.Equal("", f.rtxt_main.Text)
        End Using
        Using f = Ui.Ready("MMTM", "M3", "-1", "SUS304")
            f.txt_hrh.Text = "0.05"
            Assert.Equal({"入力確定ボタンを押してください。"}, Ui.Messages(Sub() f.cmd_calcu.PerformClick()))
        End Using
    End Sub

    <Fact>
    Public Sub DepthCheckRefusesOutOfRange()
        Using f = Ui.Ready("MMTM", "M3")
            f.txt_hukasa.Text = "-6.1"
            ' M3's row gives a length of 6, so -6.1 is too deep, and -0.4 is shallower than its
            ' 0.5 pitch.
            Assert.Equal({"加工深さが、工具の最大深さを超えています。"}, Ui.Messages(Sub() f.Button1.PerformClick()))
            Assert.False(f.cmb_hzai.Visible)
            f.txt_hukasa.Text = "-0.4"
            Assert.Equal({"加工深さは、1 ピッチ以上必要です。"}, Ui.Messages(Sub() f.Button1.PerformClick()))
            Assert.False(f.dpthchk)
        End Using
    End Sub

    <Fact>
    Public Sub OutputRefusesEmptyText()
        Using f = Ui.Open()
            Assert.Equal({"データがありません!!　　"}, Ui.Messages(Sub() f.cmd_out.PerformClick()))
        End Using
    End Sub
End Class
