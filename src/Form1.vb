''' <summary>
''' Builds a Bayes' rule demonstration on one form. Button1 draws random prior probabilities for a
''' random number of events and random per-event observation probabilities. It shows them as a box
''' split into columns by prior and rows by observation probability. Button4 redraws that box from
''' the same stored arrays and shades, in every column, the cell for the observation whose radio
''' button is checked. Button2 then plots prior and posterior bars for that observation in
''' PictureBox2, so Button1 must run first because the other two read the arrays, counts and buttons
''' it fills.
''' </summary>
Public Class Form1

    ''' <summary>
    ''' Only indices 1 through nObs are filled, so index 0 stays Nothing and at most eight
    ''' observation buttons fit.
    ''' </summary>
    Dim RadioBtn(8) As RadioButton
    ''' <summary>
    ''' Kept on the form so Button2 uses the observation chosen at the last Button4 press, or
    ''' 観測1, which Button1 checks, until Button4 is pressed.
    ''' </summary>
    Dim iObs As Integer

    ''' <summary>
    ''' Shows the first prompt in Label2, telling the user to press the prior-probability button,
    ''' Button1.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim str As String

        str = " " & vbLf
        str &= " 操作" & vbLf
        str &= " " & ChrW(&H3000) & "事前確率設定ボタン" & vbLf
        str &= " " & ChrW(&H3000) & "を押す" & vbLf
        str &= " " & ChrW(&H3000) & vbLf
        str &= " " & vbLf
        str &= "  "
        Label2.BackColor = Color.White
        Label2.ForeColor = Color.Red
        Label2.Text = str

    End Sub

    ''' <summary>
    ''' End stops the whole application at once rather than closing the form through its normal
    ''' close path.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        End

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Dim i As Integer
        Dim j As Integer
        Dim Total As Double
        Dim Ave As Double

        Dim G As Graphics
        With PictureBox1
            ' Drawing through CreateGraphics is not kept by the control, so a repaint of
            ' PictureBox1 wipes it until a button is pressed again.
            G = .CreateGraphics
            G.Clear(.BackColor)
            Boxh = .Height
            Boxw = .Width
        End With

        Dim UX, UY As Integer
        Dim StartP, EndP As Point

        Dim d As Font
        Dim B As SolidBrush
        Dim Lg As String

        '事前確率設定ボタン処理
        Dim str As String

        str = " " & vbLf
        str &= " 観測事象数表示" & vbLf
        str &= " " & ChrW(&H3000) & vbLf
        str &= " 事象構成視覚化図表示" & ChrW(&H3000) & vbLf
        str &= " " & ChrW(&H3000) & vbLf
        str &= " つぎは、観測事象を選択し" & vbLf
        str &= " 選択事象表示ボタンを押す "
        Label2.BackColor = Color.Black
        Label2.ForeColor = Color.Yellow
        Label2.Text = str

        '1-乱数で設定
        Dim r As New Random

        ' The box is inset 15% on each side and spans 70% of the picture, and UnitX/UnitY equal
        ' the box size so a probability of 1 fills a whole side; for example, a width of 400 gives
        ' xo 60 and Xl 280.
        xo = Boxw * 0.15 '中心
        yo = Boxh * 0.15
        Xl = Boxw * 0.7   'ボックスの大きさ
        Yl = Boxh * 0.7
        UnitX = Xl '格子大きさ
        UnitY = Yl

        Randomize()

        '事象、観測数の決定
        nEvent = 3 + r.NextDouble * 5 '観測事象
        ' nEvent and nObs are drawn at random on each press, so every press starts a new problem
        ' with its own sizes.
        nObs = 3 + r.NextDouble * 3 '観測回数

        '2-事前確率の決定
        '観測数のラジオボタンを作っておく
        ' The last press's buttons and their fonts are disposed, as Clear only removes them.
        For Each Rb As RadioButton In RadioBtn
            If Rb IsNot Nothing Then
                Rb.Dispose()
                Rb.Font.Dispose()
            End If
        Next
        Panel1.Controls.Clear()
        ' Each button sits 30 px higher than the last, measured from the panel bottom, so 観測1 is
        ' lowest, like row 1 at the bottom of the box.
        For j = 1 To nObs
            RadioBtn(j) = New RadioButton
            RadioBtn(j).BackColor = Color.Pink
            RadioBtn(j).Size = New System.Drawing.Size(80, 20)
            RadioBtn(j).Location = New System.Drawing.Point(10, Panel1.Height - 30 * j)
            RadioBtn(j).Tag = (i - 1) * nObs + j
            RadioBtn(j).Font = New Font("MS UI Gothic", 12, FontStyle.Bold)
            RadioBtn(j).Text = "観測" & j
            RadioBtn(j).TextAlign = ContentAlignment.TopCenter
            Panel1.Controls.Add(RadioBtn(j))
        Next j
        ' Checking 観測1 gives Button4 a selection to find even if the user picks none.
        RadioBtn(1).Checked = True
        iObs = 1

        ' Raw prior weights are whole numbers from 1 to 5, since the upper bound of Next is
        ' exclusive.
        For i = 1 To nEvent
            eProb(i) = r.Next(1, 6)
        Next i

        '3-事前確率を規格化
        Total = 0          '事前確率の合計値
        ' Dividing by the sum makes the priors add to 1; weights 2, 3, 5 become 0.2, 0.3, 0.5.
        For i = 1 To nEvent
            Total += eProb(i)
        Next i
        For i = 1 To nEvent
            eProb(i) = eProb(i) / Total
        Next i

        'ボックス描画処理
        Dim StartX, EndX, StartY, EndY As Integer       'ボックスの座標

        StartX = xo
        ' Screen y grows downward, so Boxh - yo is the bottom edge and Boxh - (yo + Yl) the top.
        StartY = Boxh - yo
        EndX = xo + Xl
        EndY = Boxh - (yo + Yl)
        StickBox(G, StartX, StartY, EndX, EndY, Color.Black)

        'イベントの境界線を描き込む
        Ave = 0
        Dim Pen As New Pen(Color.Black, 1)
        ' Ave builds the pixel offset of each column's right edge; with Xl 280 and priors 0.2,
        ' 0.3, 0.5 the lines fall at x 116, 200 and 340, the last on the box's right edge.
        For i = 1 To nEvent
            Ave += eProb(i) * UnitX
            StartP = New Point(xo + Ave, Boxh - yo)
            EndP = New Point(xo + Ave, Boxh - (yo + Yl))
            G.DrawLine(Pen, StartP, EndP)
        Next i

        '第二水準確率配列に乱数データいれる
        '上記の格子状態と整合性とれるように嘘データプロセスいれてみた_20111005
        For i = 1 To nEvent
            ' Each event gets weights 1 to 4 per observation, normalised within that event, so
            ' each column's rows add up to 1.
            For j = 1 To nObs
                obsProb(i, j) = r.Next(1, 5)
            Next j
            Total = 0
            For j = 1 To nObs
                Total += obsProb(i, j)
            Next j
            For j = 1 To nObs
                obsProb(i, j) = obsProb(i, j) / Total
            Next j
        Next i

        '第2水準格子線を描き込む
        Pen.Dispose()
        Pen = New Pen(Color.Blue, 1)
        Ave = 0
        ' Within column i, a line is drawn at every cumulative observation height, so row j's
        ' height is obsProb(i, j); the last line lands on the top edge.
        For i = 1 To nEvent
            Total = 0
            For j = 1 To nObs
                Total += obsProb(i, j)
                StartP = New Point(xo + Ave * UnitX, Boxh - (yo + Total * UnitY))
                EndP = New Point(xo + (Ave + eProb(i)) * UnitX, Boxh - (yo + Total * UnitY))
                G.DrawLine(Pen, StartP, EndP)
            Next j
            Ave += eProb(i)
        Next i

        'Eventの添字
        Lg = "Event"
        ' "Event" goes 50 px left of the box and 10 px below its bottom, and each number sits 5 px
        ' inside its column's left edge.
        UX = xo - 50
        UY = Boxh - (yo - 10)
        d = New Font("MS UI Gothic", 10, FontStyle.Bold)
        B = New SolidBrush(Color.Black)
        G.DrawString(Lg, d, B, UX, UY)

        UX = xo + 5
        UY = Boxh - (yo - 10)
        For i = 1 To nEvent
            Lg = i
            G.DrawString(Lg, d, B, UX, UY)
            UX = UX + eProb(i) * UnitX
        Next i
        ' The pen, font, brush and Graphics are all released before returning, as each press
        ' creates new ones.
        Pen.Dispose() : d.Dispose() : B.Dispose() : G.Dispose()

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click

        Dim i As Integer
        Dim j As Integer
        Dim Total As Double
        Dim Ave As Double

        Dim G As Graphics
        ' Nothing is regenerated here, so the grid matches the one Button1 drew from the same
        ' eProb and obsProb.
        With PictureBox1
            G = .CreateGraphics
            G.Clear(.BackColor)
            Boxh = .Height       '枠の高さ
            Boxw = .Width        '枠の幅
        End With
        Dim UX, UY As Integer

        Dim StartP, EndP As Point

        Dim d As Font
        Dim B As SolidBrush
        Dim Lg As String

        Dim Pen As Pen                 'ペン定義
        Dim StartX, EndX, StartY, EndY As Integer       'ボックスの座標
        Dim EventW As Double

        Dim ObsColor As Color

        '選択観測事象ボタン処理
        'コントロール
        Dim str As String

        str = " " & vbLf
        str &= " 選択事象の区間が示される" & vbLf
        str &= " " & ChrW(&H3000) & vbLf
        str &= " " & ChrW(&H3000) & vbLf
        str &= " 事前事後確率対比ボタン" & ChrW(&H3000) & vbLf
        str &= " " & vbLf
        str &= "  "
        Label2.BackColor = Color.White
        Label2.ForeColor = Color.Red
        Label2.Text = str

        xo = Boxw * 0.15
        yo = Boxh * 0.15
        Xl = Boxw * 0.7
        Yl = Boxh * 0.7
        UnitX = Xl
        UnitY = Yl

        'ボックス描画処理
        StartX = xo
        StartY = Boxh - yo
        EndX = xo + Xl
        EndY = Boxh - (yo + Yl)
        StickBox(G, StartX, StartY, EndX, EndY, Color.Black)

        'イベントの境界線を描き込む
        EventW = 0
        Pen = New Pen(Color.Black, 1)
        For i = 1 To nEvent
            EventW += eProb(i) * UnitX
            StartP = New Point(xo + EventW, Boxh - yo)
            EndP = New Point(xo + EventW, Boxh - (yo + Yl))
            G.DrawLine(Pen, StartP, EndP)
        Next i

        '第2水準格子線を描き込む
        Pen.Dispose()
        Pen = New Pen(Color.Blue, 1)
        Ave = 0
        For i = 1 To nEvent
            Total = 0
            For j = 1 To nObs
                Total += obsProb(i, j)
                StartP = New Point(xo + Ave * UnitX, Boxh - (yo + Total * UnitY))
                EndP = New Point(xo + (Ave + eProb(i)) * UnitX, Boxh - (yo + Total * UnitY))
                G.DrawLine(Pen, StartP, EndP)
            Next j
            Ave += eProb(i)

        Next i

        '選択観測数と色を決定
        For i = 1 To nObs
            ' The first checked button wins; if none is checked, iObs keeps its earlier value.
            If RadioBtn(i).Checked Then
                iObs = i
                Exit For
            End If
        Next i
        ' Observations 1 to 5 get their own colours and any higher number falls to yellow.
        If iObs = 1 Then
            ObsColor = Color.Bisque
        ElseIf iObs = 2 Then
            ObsColor = Color.Gold
        ElseIf iObs = 3 Then
            ObsColor = Color.Orange
        ElseIf iObs = 4 Then
            ObsColor = Color.Pink
        ElseIf iObs = 5 Then
            ObsColor = Color.LimeGreen
        Else
            ObsColor = Color.Yellow
        End If

        '選択された観測数の区間を表示
        For i = 1 To nEvent
            'ボックス左下座標計算
            Ave = 0
            ' A column's left x is the sum of the priors of all earlier events scaled by UnitX.
            For j = 1 To (i - 1)
                Ave += eProb(j)
            Next j
            StartX = xo + Ave * UnitX

            Total = 0
            ' The cell's bottom is the cumulative probability of the rows below the chosen
            ' observation in this event.
            For j = 1 To (iObs - 1)
                Total += obsProb(i, j)
            Next j
            StartY = Boxh - (yo + Total * UnitY)

            'ボックス右上座標計算
            EndX = StartX + eProb(i) * UnitX
            ' Adding obsProb(i, iObs) gives the top, so the cell's area in the unit box is
            ' eProb(i) × obsProb(i, iObs), the joint probability Button2 sums.
            EndY = Boxh - (yo + (Total + obsProb(i, iObs)) * UnitY)

            ' Filling first and outlining after keeps the black border visible on top of the
            ' colour.
            StickGraph(G, StartX, StartY, EndX, EndY, ObsColor)
            StickBox(G, StartX, StartY, EndX, EndY, Color.Black)

        Next i

        'Eventの添字
        Lg = "Event"
        UX = xo - 50
        UY = Boxh - (yo - 10)
        d = New Font("MS UI Gothic", 10, FontStyle.Bold)
        B = New SolidBrush(Color.Black)
        G.DrawString(Lg, d, B, UX, UY)

        UX = xo + 5
        UY = Boxh - (yo - 10)
        For i = 1 To nEvent
            Lg = i
            G.DrawString(Lg, d, B, UX, UY)
            UX = UX + eProb(i) * UnitX
        Next i
        Pen.Dispose() : d.Dispose() : B.Dispose() : G.Dispose()

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        Dim i As Integer
        Dim Total As Double

        Dim G As Graphics
        ' Boxh and Boxw now take PictureBox2's size; Button1 and Button4 reset them from
        ' PictureBox1 on each press.
        With PictureBox2
            G = .CreateGraphics
            Boxh = .Height
            Boxw = .Width
        End With

        Dim UX, UY As Integer
        Dim StartP, EndP As Point

        Dim d As Font
        Dim B As SolidBrush
        Dim Lg As String

        Dim Pen As Pen                'ペン定義
        Dim StartX, EndX, StartY, EndY As Integer       'ボックスの座標
        Dim PColor As Color

        '事前事後確率対比ボタン処理
        'コントロール
        Dim str As String

        str = " " & vbLf
        str &= " 事前事後確率対比" & vbLf
        str &= " グラフ表示" & ChrW(&H3000) & vbLf
        str &= " " & ChrW(&H3000) & vbLf
        str &= " " & ChrW(&H3000) & vbLf
        str &= " 初めにさかのぼって" & vbLf
        str &= " 繰り返し可 "

        Label2.BackColor = Color.Black
        Label2.ForeColor = Color.Yellow
        Label2.Text = str

        xo = Boxw * 0.1
        yo = Boxh * 0.15
        Xl = Boxw * 0.8
        Yl = Boxh * 0.7
        ' Event slots are spread so the first sits at xo and the last at xo + Xl. UnitY is twice
        ' Yl, so a probability of 0.5 reaches the full Yl height; with Boxh 300, yo is 45 and a
        ' 0.5 bar is 210 px.
        UnitX = Xl / (nEvent - 1)
        UnitY = Yl * 2

        G.Clear(PictureBox2.BackColor)

        Pen = New Pen(Color.Black, 1)
        EndP = New Point(xo, Boxh - yo)
        StartP = New Point(xo + Xl + 10, Boxh - yo)
        G.DrawLine(Pen, EndP, StartP)

        '事後確率計算、もとから計算してろよ、という気もするけど、まあ良いか
        Total = 0
        ' Total is the overall probability of the chosen observation, the sum of prior times
        ' likelihood; priors 0.2, 0.3, 0.5 with likelihoods 0.5, 0.2, 0.1 give 0.1 + 0.06 + 0.05 =
        ' 0.21.
        For i = 1 To nEvent
            Total = Total + eProb(i) * obsProb(i, iObs)
        Next i

        B = New SolidBrush(Color.Black)
        d = New Font("MS UI Gothic", 10, FontStyle.Bold)

        For i = 1 To nEvent
            ' The blue bar, 5 px wide at the event's slot, shows the prior eProb(i).
            StartX = xo + (i - 1) * UnitX
            StartY = Boxh - yo
            EndX = StartX + 5
            EndY = Boxh - (yo + eProb(i) * UnitY)

            PColor = Color.Blue

            StickGraph(G, StartX, StartY, EndX, EndY, PColor)
            '事前確率
            StartX = StartX + 10
            StartY = Boxh - yo
            EndX = StartX + 5
            EndY = Boxh - (yo + eProb(i) * obsProb(i, iObs) / Total * UnitY)
            PColor = Color.Red
            StickGraph(G, StartX, StartY, EndX, EndY, PColor)

            ' "E" labels start 5 px left of each slot, 10 px below the axis.
            Lg = "E" & i
            UX = xo + (i - 1) * UnitX - 5
            UY = Boxh - (yo - 10)
            G.DrawString(Lg, d, B, UX, UY)
        Next i

        ' The legend near the top of PictureBox2 states blue as prior and red as posterior.
        Lg = "青：事前確率" & ChrW(&H3000) & ChrW(&H3000) & "赤：事後確率"
        UX = xo
        UY = 20
        G.DrawString(Lg, d, B, UX, UY)
        Pen.Dispose() : d.Dispose() : B.Dispose() : G.Dispose()

    End Sub


End Class
