' The control's rules, fill, caption and About.
Public Class LightProgressBarTests

    ''' <summary>
    ''' The caption is a child Label of the bar named LblValue.
    ''' </summary>
    Private Shared Function Caption(ByVal bar As LightProgressBar.LightProgressBar) As Label
        Return CType(bar.Controls("LblValue"), Label)
    End Function

    <Fact>
    Public Sub RefusedValuesAreDroppedAndAcceptedOnesUpdateTheCaption()
        Using bar As New LightProgressBar.LightProgressBar
            bar.Value = 30
            Assert.Equal("30%", Caption(bar).Text)
            ' No out-of-range setting raises an error: each one below is dropped and the old value
            ' stays.
            bar.Value = -1
            bar.Value = 101
            bar.Minimum = 101
            bar.Minimum = -1
            bar.Maximum = 0
            Assert.Equal(30, bar.Value)
            Assert.Equal(0, bar.Minimum)
            Assert.Equal(100, bar.Maximum)
            bar.Minimum = 10
            bar.Maximum = 5
            Assert.Equal(100, bar.Maximum)
            ' With Minimum 10, Maximum 60 and Value 30 the caption reads 50%, so the percent is
            ' Value over Maximum (30/60), not (30 − 10)/(60 − 10).
            bar.Maximum = 60
            Assert.Equal("50%", Caption(bar).Text)
            ' 20 is still above Minimum 10, so it is accepted and pulls Value down from 30 to 20,
            ' giving 100%.
            bar.Maximum = 20
            Assert.Equal(20, bar.Value)
            Assert.Equal("100%", Caption(bar).Text)
        End Using
    End Sub

    <Fact>
    Public Sub PerformStepAndIncrementAreHeldWithinMinimumAndMaximum()
        Using bar As New LightProgressBar.LightProgressBar
            bar.Minimum = 10
            bar.Value = 95
            ' From 95 the step overshoots 100 and is held at Maximum.
            bar.PerformStep()
            Assert.Equal(100, bar.Value)
            bar.Stepping = -50
            bar.PerformStep()
            Assert.Equal(50, bar.Value)
            ' 50 − 50 gives 0, which is below Minimum 10, so the value stops at 10.
            bar.PerformStep()
            Assert.Equal(10, bar.Value)
            bar.Increment(-5)
            Assert.Equal(10, bar.Value)
            bar.Increment(200)
            Assert.Equal(100, bar.Value)
        End Using
    End Sub

    ''' <summary>
    ''' Renders the bar off screen by calling the protected OnPaint through reflection. The clip is
    ''' set on both the Graphics and the PaintEventArgs, as in a partial repaint, and the white
    ''' background sets unpainted pixels apart from the fill.
    ''' </summary>
    Private Shared Function Paint(ByVal bar As LightProgressBar.LightProgressBar, ByVal clip As Rectangle) As Bitmap
        Dim picture As New Bitmap(bar.ClientSize.Width, bar.ClientSize.Height)
        Using g As Graphics = Graphics.FromImage(picture)
            g.Clear(Color.White)
            g.SetClip(clip)
            Dim onPaint As Reflection.MethodInfo = GetType(Control).GetMethod("OnPaint", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            onPaint.Invoke(bar, New Object() {New PaintEventArgs(g, clip)})
        End Using
        Return picture
    End Function

    <Fact>
    Public Sub FillCoversValueOverMaximumOfTheBarEvenInAPartialRepaint()
        Using bar As New LightProgressBar.LightProgressBar
            bar.StyleMode = LightProgressBar.LightProgressBar.StyleModeEnum.Solid
            bar.GradientColor1 = Color.Red
            Dim whole As Rectangle = bar.ClientRectangle
            Dim rightHalf As New Rectangle(whole.Width \ 2 + 10, 0, whole.Width \ 2 - 10, whole.Height)
            Assert.NotEqual(Color.Red.ToArgb(), Paint(bar, whole).GetPixel(2, 2).ToArgb())
            bar.Value = 50
            Dim full As Bitmap = Paint(bar, whole)
            Assert.Equal(Color.Red.ToArgb(), full.GetPixel(2, 2).ToArgb())
            Assert.Equal(Color.Red.ToArgb(), full.GetPixel(whole.Width \ 2 - 2, 2).ToArgb())
            Assert.NotEqual(Color.Red.ToArgb(), full.GetPixel(whole.Width \ 2 + 2, 2).ToArgb())
            ' The pixel just inside a clip that starts 10 px right of the middle stays unfilled.
            ' The fill width is therefore taken from the whole bar, not from the clip rectangle.
            Assert.NotEqual(Color.Red.ToArgb(), Paint(bar, rightHalf).GetPixel(rightHalf.X + 2, 2).ToArgb())

            bar.StyleMode = LightProgressBar.LightProgressBar.StyleModeEnum.Gradient
            bar.GradientDirection = Drawing2D.LinearGradientMode.Horizontal
            bar.GradientColor2 = Color.Blue
            Dim blend As Bitmap = Paint(bar, whole)
            ' The horizontal blend runs from GradientColor1 at the left edge to GradientColor2 at
            ' the end of the fill. At Value 50 the pixel just left of the middle is already near
            ' blue, so the blend spans the filled width, not the bar's width.
            Assert.True(blend.GetPixel(1, 2).R > 200 AndAlso blend.GetPixel(1, 2).B < 50)
            Assert.True(blend.GetPixel(whole.Width \ 2 - 2, 2).B > 200 AndAlso blend.GetPixel(whole.Width \ 2 - 2, 2).R < 50)
        End Using
    End Sub

    <Fact>
    Public Sub CaptionShowsValuePercentOrBoth()
        ' The invariant culture makes the decimal separator a dot, so 30/90 shows as "33.33%" with
        ' two decimals.
        Threading.Thread.CurrentThread.CurrentCulture = Globalization.CultureInfo.InvariantCulture
        Using bar As New LightProgressBar.LightProgressBar
            bar.Value = 30
            bar.CaptionMode = LightProgressBar.LightProgressBar.CaptionModeEnum.Value
            Assert.Equal("30/100", Caption(bar).Text)
            bar.CaptionMode = LightProgressBar.LightProgressBar.CaptionModeEnum.Both
            Assert.Equal("30/100  (30%)", Caption(bar).Text)
            bar.CaptionMode = LightProgressBar.LightProgressBar.CaptionModeEnum.Percent
            bar.Maximum = 90
            Assert.Equal("33.33%", Caption(bar).Text)
        End Using
    End Sub

    <Fact>
    Public Sub CaptionFollowsVisibilityColoursSizeAndFont()
        ' The bar sits on a shown form because Visible only reports True once the control and its
        ' parents are shown.
        Using form As New Form
            Dim bar As New LightProgressBar.LightProgressBar
            form.Controls.Add(bar)
            form.Show()
            Assert.False(Caption(bar).Visible)
            bar.CaptionVisible = True
            Assert.True(Caption(bar).Visible)
            bar.BackColorCaption = Color.Pink
            Assert.Equal(Color.Pink, Caption(bar).BackColor)
            bar.ForeColor = Color.Navy
            Assert.Equal(Color.Navy, Caption(bar).ForeColor)
            bar.Width = 300
            ' The caption is centred across the bar's width and moved 2 px right: with width 300,
            ' Left is 150 − half its width + 2.
            Assert.Equal(CInt(300 / 2 - Caption(bar).Width / 2 + 2), Caption(bar).Left)
            bar.Font = New Font(bar.Font.FontFamily, 20)
            Assert.Equal(20, Caption(bar).Font.Size)
            ' After the larger font resizes the caption, it is centred again by the same rule.
            ' Vertically it is centred and raised 2 px.
            Assert.Equal(CInt(300 / 2 - Caption(bar).Width / 2 + 2), Caption(bar).Left)
            Assert.Equal(CInt(bar.Height / 2 - Caption(bar).Height / 2 - 2), Caption(bar).Top)
        End Using
    End Sub

    <Fact>
    Public Sub AboutGivesTheVersionLine()
        Using bar As New LightProgressBar.LightProgressBar
            Assert.StartsWith("LightProgressBar 1.0", bar.About)
        End Using
    End Sub

End Class
