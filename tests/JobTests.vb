''' <summary>
''' One test a job of the program, each started from the menu window frm4 as the program joins
''' the forms. What a button draws goes to the screen, so it is read back from there.
''' </summary>
Public Class JobTests
    Implements IDisposable

    ''' <summary>
    ''' DoEvents first lets pending paint messages run, so the capture holds what was just drawn;
    ''' the pixels come from the screen, so the control must be visible and uncovered, or whatever
    ''' lies on top is read instead.
    ''' </summary>
    Private Shared Function Screen(ByVal c As Control) As Bitmap
        Application.DoEvents()
        Dim r As Rectangle = c.RectangleToScreen(c.ClientRectangle)
        Dim b As New Bitmap(r.Width, r.Height)
        Using g As Graphics = Graphics.FromImage(b)
            g.CopyFromScreen(r.Location, Point.Empty, r.Size)
        End Using
        Return b
    End Function

    ' How many pixels of colour c stand in column x.
    Private Shared Function Column(ByVal b As Bitmap, ByVal x As Integer, ByVal c As Color) As Integer
        ' Colours are compared by ARGB value because Color equality also compares names; a blended
        ' pixel of a near shade is not counted, and a colour absent from the column gives 0.
        Dim n As Integer = 0
        For y As Integer = 0 To b.Height - 1
            If b.GetPixel(x, y).ToArgb() = c.ToArgb() Then n += 1
        Next
        Return n
    End Function

    ''' <summary>
    ''' Single throws unless exactly one form of type T is open, which Dispose ensures between
    ''' tests; DoEvents lets the shown form settle before OpenForms is read.
    ''' </summary>
    Private Shared Function Open(Of T As Form)(ByVal button As Button) As T
        frm4.Show()
        button.PerformClick()
        Application.DoEvents()
        Return Application.OpenForms.OfType(Of T)().Single()
    End Function

    Private Shared Sub Click(ByVal c As Control)
        ' A TextBox has no PerformClick, so the protected OnClick is raised through reflection to
        ' run the form's Click handlers.
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
    End Sub

    ' Opens Form1, sets the priors, chooses 観測2 and shows it.
    Private Shared Function ShowSecondObservation() As Form1
        Dim f As Form1 = Open(Of Form1)(frm4.Button1)
        f.Button1.PerformClick()
        Check(f, "観測2")
        ' Button4 is pressed after the radio change, so what is shown follows 観測2.
        f.Button4.PerformClick()
        Return f
    End Function

    Private Shared Sub Check(ByVal f As Form1, ByVal text As String)
        ' Single throws if no radio button in Panel1, or more than one, carries this text.
        f.Panel1.Controls.OfType(Of RadioButton)().Single(Function(r) r.Text = text).Checked = True
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The list is copied first because closing a form changes OpenForms; frm4 is only hidden,
        ' since Open shows that same module instance again and a closed form could not be shown.
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If f Is frm4 Then f.Hide() Else f.Close()
        Next
        ' Lets the close messages run before the next test reads OpenForms.
        Application.DoEvents()
    End Sub

    ' Clicks the point (x, y) of a window drawn w × h wide in its designer, scaled to its size.
    Private Shared Sub ClickWindow(ByVal name As String, ByVal x As Integer, ByVal y As Integer, ByVal w As Integer, ByVal h As Integer)
        ' The ^ and $ anchor the title pattern so only a window titled exactly name matches, and
        ' --sync waits until one appears.
        Dim id As String = Xdotool("search --sync --onlyvisible --name ^" & name & "$").Split(ChrW(10))(0)
        Dim geometry As String = Xdotool("getwindowgeometry --shell " & id)
        ' getwindowgeometry --shell prints KEY=value lines; the offsets 6 and 7 skip "WIDTH=" and
        ' "HEIGHT=".
        Dim width As Integer = CInt(geometry.Split(ChrW(10)).Single(Function(l) l.StartsWith("WIDTH=")).Substring(6))
        Dim height As Integer = CInt(geometry.Split(ChrW(10)).Single(Function(l) l.StartsWith("HEIGHT=")).Substring(7))
        ' Integer division scales the designer point to the real size, relative to the window:
        ' point 135 of a 271-wide design shown 542 wide lands at 135*542\271 = 270.
        Xdotool(String.Format("mousemove --window {0} {1} {2} click 1", id, x * width \ w, y * height \ h))
    End Sub

    Private Shared Function Xdotool(ByVal args As String) As String
        Using p As Process = Process.Start(New ProcessStartInfo("xdotool", args) With {.UseShellExecute = False, .RedirectStandardOutput = True})
            ' A 20-second limit keeps a hung xdotool from stalling the run, and the message names
            ' the command.
            Assert.True(p.WaitForExit(20000), "xdotool " & args)
            Return p.StandardOutput.ReadToEnd()
        End Using
    End Function

    <Fact>
    Public Sub StartOpensMenuAndBayesEndStopsTheProgram()
        ' The built program runs as its own process under mono, so Main, Application.Run(frm4) and
        ' the real exit are exercised, unlike the in-process forms the other tests use.
        Dim info As New ProcessStartInfo("mono", "WindowsApplication1.exe") With {.UseShellExecute = False, .WorkingDirectory = AppDomain.CurrentDomain.BaseDirectory}
        Using p As Process = Process.Start(info)
            Try
                ClickWindow("Form4", 135, 48, 271, 157)   'ベイズの定理
                ClickWindow("Form1", 928, 96, 1020, 743)  '終了
                ' Exit code 0 within 20 seconds shows the end button stopped the whole program.
                Assert.True(p.WaitForExit(20000))
                Assert.Equal(0, p.ExitCode)
            Finally
                ' Reached with the program still running only when an assertion failed, so no
                ' stray process outlives the test.
                If Not p.HasExited Then p.Kill()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub BayesOpensWithInstructions()
        Dim f As Form1 = Open(Of Form1)(frm4.Button1)
        Assert.True(f.Visible)
        Assert.Contains("事前確率設定ボタン", f.Label2.Text)
    End Sub

    <Fact>
    Public Sub PriorsAreSetAndTheBoxIsDrawn()
        Dim f As Form1 = Open(Of Form1)(frm4.Button1)
        ' Button1 must leave the shared counts inside the module's ranges, one radio button per
        ' observation and 観測1 checked.
        f.Button1.PerformClick()
        Assert.InRange(nEvent, 3, 8)
        Assert.InRange(nObs, 3, 6)
        Dim radios = f.Panel1.Controls.OfType(Of RadioButton)().ToList()
        Assert.Equal(nObs, radios.Count)
        Assert.True(radios.Single(Function(r) r.Text = "観測1").Checked)
        ' Indices start at 1; the priors, and each event's observation probabilities, must sum to
        ' 1 to nine decimal places.
        Assert.Equal(1.0, Enumerable.Range(1, nEvent).Sum(Function(i) eProb(i)), 9)
        For i As Integer = 1 To nEvent
            Assert.Equal(1.0, Enumerable.Range(1, nObs).Sum(Function(j) obsProb(i, j)), 9)
        Next
        Dim b As Bitmap = Screen(f.PictureBox1)
        ' The box's left side runs the whole height Yl, and the blue lines cross every column.
        Assert.InRange(Column(b, CInt(xo), Color.Black), CInt(Yl) - nObs - 1, CInt(Yl) + 1)
        ' The middle of the first column lies at xo + eProb(1)*UnitX/2, e.g. xo + 40 for a prior
        ' 0.2 and UnitX 400.
        Assert.Equal(nObs, Column(b, CInt(xo + eProb(1) * UnitX / 2), Color.Blue))
        Assert.Equal(Color.Black, f.Label2.BackColor)
    End Sub

    <Fact>
    Public Sub ChosenObservationFillsEveryColumn()
        Dim f As Form1 = ShowSecondObservation()
        Dim b As Bitmap = Screen(f.PictureBox1)
        ' Each column's centre is xo + (left + eProb(i)/2)*UnitX; priors 0.5 then 0.3 put the
        ' second centre 0.65*UnitX past xo.
        Dim left As Double = 0
        For i As Integer = 1 To nEvent
            ' Filled in Gold and outlined in black over the fill's top and bottom rows.
            Dim height As Integer = CInt(obsProb(i, 2) * UnitY)
            Assert.InRange(Column(b, CInt(xo + (left + eProb(i) / 2) * UnitX), Color.Gold), height - 2, height)
            left += eProb(i)
        Next
    End Sub

    <Fact>
    Public Sub PosteriorBarsFollowTheChosenObservation()
        ' Compared straight after the priors are set, the bars follow 観測1, which Button1 checks.
        Dim f As Form1 = Open(Of Form1)(frm4.Button1)
        f.Button1.PerformClick()
        f.Button2.PerformClick()
        AssertBars(f, 1)
        Check(f, "観測2")
        ' 観測2 is shown, then the radio is set back to 観測1 without Button4, yet the bars after
        ' Button2 must follow 観測2: Button2 uses the observation last shown, not the one checked.
        f.Button4.PerformClick()
        Check(f, "観測1")
        f.Button2.PerformClick()
        AssertBars(f, 2)
    End Sub

    Private Shared Sub AssertBars(ByVal f As Form1, ByVal obs As Integer)
        ' Read below the legend, which a bar taller than the box passes under.
        Dim b As Bitmap = Screen(f.PictureBox2)
        ' Cropping 40 rows drops the legend; the height caps below subtract the same 40.
        b = b.Clone(New Rectangle(0, 40, b.Width, b.Height - 40), b.PixelFormat)
        ' total is the sum of prior times likelihood, so each red bar is the posterior; priors
        ' 0.5, 0.5 with likelihoods 0.2, 0.6 give total 0.4 and posteriors 0.25 and 0.75.
        Dim total As Double = Enumerable.Range(1, nEvent).Sum(Function(i) eProb(i) * obsProb(i, obs))
        For i As Integer = 1 To nEvent
            ' Each event has a slot UnitX wide from xo; blue is sampled 2 px in and red 12 px in,
            ' side by side.
            Dim x As Integer = CInt(xo + (i - 1) * UnitX)
            Dim prior As Double = Math.Min(eProb(i) * UnitY, Boxh - yo - 40)
            Dim posterior As Double = Math.Min(eProb(i) * obsProb(i, obs) / total * UnitY, Boxh - yo - 40)
            Assert.InRange(Column(b, x + 2, Color.Blue), prior - 1, prior + 1)
            Assert.InRange(Column(b, x + 12, Color.Red), posterior - 1, posterior + 1)
        Next
    End Sub

    <Fact>
    Public Sub OccupancyOpensWithItsList()
        Dim f As Form2 = Open(Of Form2)(frm4.Button2)
        ' Cast requires the items to be Integer values 10, 20 … 300.
        Assert.Equal(Enumerable.Range(1, 30).Select(Function(i) i * 10), f.ListBox1.Items.Cast(Of Integer)())
    End Sub

    <Fact>
    Public Sub PickGoesToTheTextBoxClickedLast()
        Dim f As Form2 = Open(Of Form2)(frm4.Button2)
        f.ListBox1.SelectedIndex = 0
        ' Before any text box is clicked, picking item 0 leaves the defaults unchanged.
        Assert.Equal({"50", "200", "200"}, {f.TextBox1.Text, f.TextBox2.Text, f.TextBox3.Text})
        Click(f.TextBox1)
        Click(f.TextBox2)
        ' After TextBox1 then TextBox2 are clicked, item 2, value 30, goes to TextBox2 only.
        f.ListBox1.SelectedIndex = 2
        Assert.Equal({"50", "30", "200"}, {f.TextBox1.Text, f.TextBox2.Text, f.TextBox3.Text})
    End Sub

    <Fact>
    Public Sub OneTrialDrawsADotForEachBall()
        Dim f As Form2 = Open(Of Form2)(frm4.Button2)
        f.TextBox1.Text = "101"
        f.Button1.PerformClick()
        Dim b As Bitmap = Screen(f.PictureBox1)
        ' With 101 in TextBox1 the trial must draw nothing black at all.
        Assert.Equal(0, Enumerable.Range(0, b.Width).Sum(Function(x) Column(b, x, Color.Black)))
        f.TextBox1.Text = "10"
        f.TextBox2.Text = "30"
        f.Button1.PerformClick()
        b = Screen(f.PictureBox1)
        ' Thirty balls give 120 blue pixels, four per dot, so no dot may overlap another or be
        ' clipped.
        Assert.Equal(30 * 4, Enumerable.Range(0, b.Width).Sum(Function(x) Column(b, x, Color.Blue)))
        Assert.True(Column(b, CInt(xo + Xl / 10), Color.Black) > Yl / 3, "dashed grid line")
    End Sub

    <Fact>
    Public Sub SimulationDrawsTheoryAndExperiment()
        Dim f As Form2 = Open(Of Form2)(frm4.Button2)
        f.Button2.PerformClick()
        Dim b As Bitmap = Screen(f.PictureBox2)
        ' Eight slots of width Xl/8 stand for 0 to 7 empty boxes; red theory is sampled 2 px right
        ' of xo + 10 in a slot, blue experiment 2 px right of xo + 20.
        Dim dx As Double = Xl / 8
        ' Poisson theory for 50 boxes and 200 balls gives 80.041 and 73.300 for 0 and 1 empty boxes.
        Dim tallest As Integer = Column(b, CInt(xo + 10) + 2, Color.Red)
        ' The zero-empty bar, the tallest, is drawn at 0.8 of Yl and the next is scaled by
        ' 73.3/80.041 against it.
        Assert.InRange(tallest, CInt(Yl * 0.8) - 1, CInt(Yl * 0.8) + 1)
        Assert.InRange(Column(b, CInt(xo + dx + 10) + 2, Color.Red), tallest * 73.3 / 80.041 - 1, tallest * 73.3 / 80.041 + 1)
        ' Nearly every trial leaves 7 boxes or fewer empty, so the blue bars add up to Ntrial.
        Dim experiment As Integer = Enumerable.Range(0, 8).Sum(Function(i) Column(b, CInt(xo + i * dx + 20) + 2, Color.Blue))
        ' Blue heights are counts times Unit pixels, so the bars sum to about 200*Unit, less a few
        ' pixels of rounding.
        Assert.InRange(experiment, 200 * Unit - 10, 200 * Unit + 8)

        ' With 100 boxes and 100 balls about 37 stay empty: the table stands, the bars have no height.
        f.TextBox1.Text = "100"
        f.TextBox2.Text = "100"
        f.Button2.PerformClick()
        b = Screen(f.PictureBox2)
        ' Blue pixels left of xo can only come from the table.
        Assert.True(Enumerable.Range(0, CInt(xo)).Sum(Function(x) Column(b, x, Color.Blue)) > 100, "table")
        Assert.Equal(0, Enumerable.Range(0, b.Width).Sum(Function(x) Column(b, x, Color.Red)))
    End Sub

    <Fact>
    Public Sub OccupancyEndShowsTheMenu()
        Dim f As Form2 = Open(Of Form2)(frm4.Button2)
        ' Hiding frm4 first means a visible menu afterwards can only come from Form2's end button.
        frm4.Hide()
        f.Button3.PerformClick()
        Assert.True(frm4.Visible)
    End Sub

End Class
