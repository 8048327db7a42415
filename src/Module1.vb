''' <summary>
''' Fields and drawing subs shared by Form1 and Form2, the menu window frm4 and the program's start.
''' </summary>
Module Module1

    Public frm4 As New Form4          'メニュー画面

    Public Boxh, Boxw As Integer      'ピクチャボックスの高さと幅
    Public xo, yo, Xl, Yl As Double   '図の余白と大きさ
    Public UnitX, UnitY, Unit As Double '目盛りの単位

    Public nEvent As Integer          '事象数 (3～8)
    Public nObs As Integer            '観測数 (3～6)
    Public eProb(8) As Double         '事前確率
    Public obsProb(8, 6) As Double    '事象ごとの観測確率

    Public Sub Main()
        Application.Run(frm4)
    End Sub

    ' x1, y1 is the lower-left corner and x2, y2 the upper-right one.
    Public Sub StickBox(ByVal G As Graphics, ByVal x1 As Integer, ByVal y1 As Integer, ByVal x2 As Integer, ByVal y2 As Integer, ByVal C As Color)
        '枠を描く
        Using P As New Pen(C, 1)
            G.DrawRectangle(P, x1, y2, x2 - x1, y1 - y2)
        End Using
    End Sub

    Public Sub StickGraph(ByVal G As Graphics, ByVal x1 As Integer, ByVal y1 As Integer, ByVal x2 As Integer, ByVal y2 As Integer, ByVal C As Color)
        '塗りつぶす
        Using B As New SolidBrush(C)
            G.FillRectangle(B, x1, y2, x2 - x1, y1 - y2)
        End Using
    End Sub

End Module
