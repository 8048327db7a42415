''' <summary>
''' Simulates throwing balls at random into boxes and plots the results on two picture boxes. The
''' three text boxes hold the box count, ball count and trial count. Clicking one of them remembers
''' it, so picking a value from the list box fills that box. Button1 runs a single throw and stacks
''' one dot per ball over each box. Button2 repeats the throw Ntrial times, tallies how many boxes
''' stay empty, and compares that tally with a Poisson estimate as a table and as paired bars. Both
''' drawing handlers set the shared layout values Boxh, Boxw, xo, yo, Xl and Yl from their own
''' picture box before using them, and Button3 brings frm4 forward.
''' </summary>
Public Class Form2
    ''' <summary>
    ''' Text box clicked last, set only by TextBox1_Click; it stays Nothing until the first click,
    ''' so list selections are ignored before then.
    ''' </summary>
    Dim ObjKeep As Object

    Private Sub Form2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '***** フォームのロード *****
        '-----リストボックスの作成 -----
        Dim n As Integer = 10
        ' Fills the list with 10, 20, ..., 300, which is 30 entries.
        Do While n <= 300
            ListBox1.Items.Add(n)
            n = n + 10
        Loop
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        '***** グラフを描く *****
        Dim Nball As Integer 'ボールの数
        Dim Nbox As Integer 'はこの数
        Dim Ntrial As Integer '試行回数

        'はこの初期化
        Dim BOX(300) As Integer  '実験値
        Dim My_brush As SolidBrush
        Dim My_pen As Pen
        Dim gpx, gpy As Double
        Dim pt1, pt2 As Point
        Dim BOXno, px, py, i, j, k As Integer
        Dim sboxw As Graphics = PictureBox1.CreateGraphics
        Nbox = CInt(TextBox1.Text)
        Nball = CInt(TextBox2.Text)
        Ntrial = CInt(TextBox3.Text)

        ' More than 100 boxes are refused, and the sub releases the Graphics and quits before
        ' clearing or drawing anything.
        If Nbox > 100 Then
            sboxw.Dispose()
            Exit Sub
        End If

        'ピクチャボックス内を白にする
        sboxw.Clear(PictureBox1.BackColor)

        '●表示高さの設定

        ' original sizeに比例
        Boxh = PictureBox1.Height
        Boxw = PictureBox1.Width
        ' Margins are 5% of the width on the left and 20% of the height at the bottom; the plot
        ' area is 90% wide and 60% high.
        xo = Boxw * 0.05
        yo = Boxh * 0.2
        Xl = Boxw * 0.9  '横軸の幅
        Yl = Boxh * 0.6  '縦軸の高さ

        '●単位目盛りの並びの間隔計算
        gpx = Xl / Nbox '横軸　１個のはこの幅
        ' The vertical scale leaves room for three times the mean balls per box. For example, 10
        ' boxes and 100 balls give a mean of 10, so each ball is Yl/30 pixels tall.
        gpy = Yl / (3 * Nball / Nbox) '縦軸　ボール1個の高さ

        '//定線を描く
        My_pen = New Pen(Color.Black, 1)
        '//横軸
        pt1 = New Point(xo, Boxh - yo)
        ' Screen y grows downward, so Boxh - yo is the baseline.
        pt2 = New Point(xo + Xl, Boxh - yo)
        sboxw.DrawLine(My_pen, pt1, pt2)
        '//縦軸
        pt2 = New Point(xo, Boxh - (yo + Yl))
        sboxw.DrawLine(My_pen, pt1, pt2)
        '//右端の縦線
        pt1 = New Point(xo + Xl, Boxh - yo)
        pt2 = New Point(xo + Xl, Boxh - (yo + Yl))
        sboxw.DrawLine(My_pen, pt1, pt2)
        '//grid Line
        My_pen.DashStyle = Drawing2D.DashStyle.Dash
        ' Nbox - 1 dashed lines split the axis into Nbox columns, each gpx wide.
        For i = 1 To Nbox - 1
            pt1 = New Point(xo + i * gpx, Boxh - yo)
            pt2 = New Point(xo + i * gpx, Boxh - (yo + Yl))
            sboxw.DrawLine(My_pen, pt1, pt2)
        Next

        '●乱数のスタート
        Randomize()

        '●空のはこを作る
        For i = 1 To Nbox
            BOX(i) = 0
        Next

        'ボールをはこの数の密度に従ってはこに入れる
        For i = 1 To Nball
            ' Rnd returns a value in [0,1), so this gives 1 to Nbox with equal chance. For
            ' example, with 10 boxes a value of 0.999 gives 9 + 1 = 10.
            BOXno = Int(Rnd() * Nbox) + 1
            BOX(BOXno) += 1
        Next

        '●ステックの描画
        '棒の描画　ボールの数の高さだけ点を書く
        My_brush = New SolidBrush(Color.Blue)
        For i = 1 To Nbox
            'はこiのボールの数
            k = BOX(i)
            If k > 0 Then
                For j = 1 To k
                    ' Draws one 2x2 square per ball, centred in column i and stacked upward by
                    ' gpy. Boxes holding more than three times the mean rise above the top of the
                    ' axis.
                    px = xo + (i - 1) * gpx + gpx / 2
                    py = Boxh - (yo + j * gpy)
                    sboxw.FillRectangle(My_brush, px, py, 2, 2)
                Next
            End If
        Next
        My_pen.Dispose() : My_brush.Dispose() : sboxw.Dispose()
    End Sub

    Private Sub TextBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.Click, TextBox2.Click, TextBox3.Click
        'クリックしたオブジェクトを記録
        ObjKeep = sender
    End Sub

    ''' <summary>
    ''' Copies the selected list value into the remembered text box through late binding on ObjKeep.
    ''' </summary>
    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        If ObjKeep Is Nothing Then Exit Sub
        With ObjKeep
            .text = ListBox1.Text
        End With
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        '***** シミュレーション 2 *****
        Dim BOX(1000) As Integer      'はこの数をカウント（試行１回ごとにクリア）
        ' Count(m) tallies the trials that left exactly m boxes empty; indexes above 10 are filled
        ' but never shown.
        Dim Count(1000) As Integer       '空のはこの出現数
        Dim My_brush As SolidBrush
        Dim My_color As Color
        Dim im As Integer  '１試行での空いたはこの数をカウントする変数
        Dim My_pen As Pen
        Dim dx As Double
        Dim gx0, gy0 As Integer
        Dim My_font As Font
        Dim pt1, pt2 As Point
        Dim gx, gy, kno, nn, sno, i, Nbox, Nball, Ntrial As Integer
        Dim dp, dp1, z, Amax As Double
        Dim cnt(20) As Double
        Dim Ddata As Integer
        Dim sboxw As Graphics = PictureBox2.CreateGraphics
        '---------- 棒グラフの BOX枠線を準備する
        My_pen = New Pen(Color.Black, 1)
        Nbox = CInt(TextBox1.Text)
        Nball = CInt(TextBox2.Text)
        Ntrial = CInt(TextBox3.Text)


        'グラフの描画をクリア
        sboxw.Clear(PictureBox2.BackColor)
        '●表示高さの設定
        Boxh = PictureBox2.Height  '表示高さ
        Boxw = PictureBox2.Width '表示幅
        xo = Boxw * 0.4
        yo = Boxh * 0.3
        Xl = Boxw * 0.5
        Yl = Boxh * 0.4

        '0の並び個数をカウント配列のクリア
        For i = 1 To 20
            Count(i) = 0
        Next

        '●乱数のシード
        Randomize()

        ' Each trial starts from empty boxes, throws every ball, then adds one to Count at its
        ' number of empty boxes.
        For kno = 1 To Ntrial
            '●空のはこをつくる
            For i = 1 To Nbox
                BOX(i) = 0
            Next
            '１試行　ボールをはこに飛ばす
            For nn = 1 To Nball
                '入るはこの番号
                sno = Int(Rnd() * Nbox) + 1
                BOX(sno) += 1
            Next

            '何個のはこが空のままかカウントする。はこにボールがあるか否かの判定
            im = 0
            For i = 1 To Nbox
                If BOX(i) = 0 Then
                    im += 1
                End If
            Next
            '１試行が終了したら0の個数をカウントする
            Count(im) += 1
        Next
        '---------- 試行結果をグラフに書く ---------------------------

        '0の個数の割合をもとめる
        dp1 = Nball / Nbox '一つのはこの期待ボール数
        ' With dp1 balls per box on average, each box is empty with probability e^-dp1, so dp is
        ' the expected number of empty boxes. For example, 10 boxes and 30 balls give 10·e^-3 ≈
        ' 0.498.
        dp = Nbox * Math.Exp(-dp1)    '理論上の空のはこの期待数

        '// グラフの文字描画
        My_brush = New SolidBrush(Color.Blue)
        My_font = New Font("MS UI Gothic", 10, FontStyle.Bold)
        Dim s As String = "空箱　　理論　　実験"
        gx0 = 10 : gy0 = 10
        sboxw.DrawString(s, My_font, My_brush, gx0, gy0)

        '● 空のはこの数の分布を計算 ---------------
        For i = 0 To 10
            If i = 0 Then
                z = Math.Exp(-dp) * Ntrial
            Else
                '％ここから
                Dim xi As Double = 1
                For x1 As Integer = 1 To i
                    xi *= x1
                Next
                ' Poisson estimate of the trials with i empty boxes: Ntrial·e^-dp·dp^i/i!, where
                ' xi holds i!. With dp ≈ 0.498 and 100 trials, i = 0 gives about 60.8 and i = 1
                ' about 30.3.
                z = Ntrial * Math.Exp(-dp) * dp ^ i / xi
                '％ここまで
            End If

            '計算値
            Ddata = CInt(z * 10000)
            ' Rounds the estimate to four decimals; CInt raises an overflow once z exceeds about
            ' 214748.
            cnt(i) = Ddata / 10000

            '実験と理論を重ね書き
            s = String.Format("{0,3:##0}", i)
            s &= String.Format("{0,10:0.000}", cnt(i))
            s &= String.Format("{0,10:0.000}", Count(i))
            gy0 += 15
            sboxw.DrawString(s, My_font, My_brush, gx0, gy0)
        Next

        '-----------棒グラフの描画
        '描く空のはこの数
        kno = 7
        '横軸の単位目盛りの間隔
        dx = Xl / (kno + 1)

        '-------------縦軸の最大値
        '最大値
        Amax = cnt(0)

        ' Only theoretical values set the scale; experimental bars use the same Unit and can rise
        ' above the tallest red bar.
        For i = 1 To kno
            If cnt(i) > Amax Then Amax = cnt(i)
        Next
        '縦軸の１単位 Unit (all theoretical values rounding to zero leave no bar to scale)
        If Amax > 0 Then Unit = Yl * 0.8 / Amax Else Unit = 0

        '-----目盛り描画  横軸
        pt1 = New Point(xo, Boxh - yo)
        pt2 = New Point(xo + Xl, Boxh - yo)
        sboxw.DrawLine(My_pen, pt1, pt2)

        '横軸計数文字
        gy0 = Boxh - (yo - 10)
        My_brush.Dispose()
        My_brush = New SolidBrush(Color.Black)
        For i = 0 To kno
            ' Labels are offset 15 pixels so they sit between the red and blue bars of each slot.
            gx0 = xo + dx * i + 15
            s = CStr(i)
            sboxw.DrawString(s, My_font, My_brush, gx0, gy0)
        Next i
        gx0 = xo + Xl - 20
        gy0 = Boxh - (yo - 30)
        s = "空箱数"
        sboxw.DrawString(s, My_font, My_brush, gx0, gy0)

        '--------- 縦軸
        pt1 = New Point(xo, Boxh - yo)
        pt2 = New Point(xo, Boxh - (yo + Yl))
        sboxw.DrawLine(My_pen, pt1, pt2)

        '縦軸計数文字
        gy0 = Boxh - (yo + Yl + 30)
        gx0 = xo - 20
        s = "出現確率"
        sboxw.DrawString(s, My_font, My_brush, gx0, gy0)

        'グラフ棒の描画
        For i = 0 To kno
            '理論値
            gx = xo + i * dx + 10
            gy = Boxh - (yo)
            nn = gx + 5
            sno = Boxh - (yo + cnt(i) * Unit)
            My_color = Color.Red
            StickGraph(sboxw, gx, gy, nn, sno, My_color)

            '実験値
            gx = xo + i * dx + 20
            gy = Boxh - (yo)
            nn = gx + 5
            sno = Boxh - (yo + Count(i) * Unit)
            My_color = Color.Blue
            StickGraph(sboxw, gx, gy, nn, sno, My_color)
        Next

        gx0 = xo + Xl / 2
        gy0 = Boxh - (yo + Yl)
        s = "赤：理論値　　青：実験値"
        sboxw.DrawString(s, My_font, My_brush, gx0, gy0)
        My_pen.Dispose() : My_brush.Dispose() : My_font.Dispose() : sboxw.Dispose()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Raises frm4 above other windows and shows it.
        frm4.BringToFront()
        frm4.Show()
    End Sub
End Class
