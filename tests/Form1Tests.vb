' Form1 shown as the program shows it, its controls found by name and its buttons clicked.
Public Class Form1Tests

    ''' <summary>
    ''' Looks the bar up by its name on every call, so each test reads the control the form actually
    ''' holds.
    ''' </summary>
    Private Shared Function Bar(ByVal form As Form) As LightProgressBar.LightProgressBar
        Return CType(form.Controls("LProgressBar1"), LightProgressBar.LightProgressBar)
    End Function

    ''' <summary>
    ''' With times of zero or less the loop never runs and nothing is clicked. PerformClick does
    ''' nothing on a button that cannot be selected, which is why every test shows the form first.
    ''' </summary>
    Private Shared Sub Click(ByVal form As Form, ByVal name As String, Optional ByVal times As Integer = 1)
        For i As Integer = 1 To times
            CType(form.Controls(name), Button).PerformClick()
        Next
    End Sub

    <Fact>
    Public Sub StartShowsEmptyBarAndStepping()
        Using form As New LightProgressBar_Test.Form1
            form.Show()
            Assert.Equal("LightProgressBar 1.0 Test", form.Text)
            Assert.Equal(0, Bar(form).Value)
            Assert.Equal("0%", Bar(form).Controls("LblValue").Text)
            Assert.Equal(LightProgressBar.LightProgressBar.StyleModeEnum.Gradient, Bar(form).StyleMode)
            Assert.Equal(Color.Chartreuse, Bar(form).GradientColor1)
            Assert.Equal("20", form.Controls("txtStepping").Text)
        End Using
    End Sub

    <Fact>
    Public Sub IncreaseByTenStopsAtMaximum()
        Using form As New LightProgressBar_Test.Form1
            form.Show()
            Click(form, "BtnIncreaseByValue")
            Assert.Equal(10, Bar(form).Value)
            ' Ten more clicks from 10 would reach 110, so the bar must hold the value at its
            ' maximum of 100.
            Click(form, "BtnIncreaseByValue", 10)
            Assert.Equal(100, Bar(form).Value)
        End Using
    End Sub

    <Fact>
    Public Sub IncreaseBySteppingStopsAtMaximum()
        Using form As New LightProgressBar_Test.Form1
            form.Show()
            Click(form, "btnIcreaseByStep")
            Assert.Equal(20, Bar(form).Value)
            ' Five more steps of 20 from 20 would reach 120; the value stays at 100.
            Click(form, "btnIcreaseByStep", 5)
            Assert.Equal(100, Bar(form).Value)
        End Using
    End Sub

    <Fact>
    Public Sub ValidSteppingTextBecomesTheBarsStepping()
        Using form As New LightProgressBar_Test.Form1
            form.Show()
            ' Five clicks of 10 leave the bar at 50 before the stepping changes.
            Click(form, "BtnIncreaseByValue", 5)
            form.Controls("txtStepping").Text = "-30"
            ' Only validation carries the typed text into the bar; the next assert checks that the
            ' text reached Stepping.
            form.ValidateChildren()
            Assert.Equal(-30, Bar(form).Stepping)
            Click(form, "btnIcreaseByStep")
            ' 50 − 30 gives 20, and the next step would give −10, which is held at the minimum of
            ' 0.
            Assert.Equal(20, Bar(form).Value)
            Click(form, "btnIcreaseByStep")
            Assert.Equal(0, Bar(form).Value)
        End Using
    End Sub

    <Fact>
    Public Sub ContinuousIncreaseFillsTheBar()
        Using form As New LightProgressBar_Test.Form1
            form.Show()
            ' A close asked for while the bar fills waits for the click to end, then closes.
            form.BeginInvoke(New MethodInvoker(AddressOf form.Close))
            Click(form, "btnSimulation")
            Assert.False(form.IsDisposed)
            Assert.Equal(100, Bar(form).Value)
            Assert.Equal("100%", Bar(form).Controls("LblValue").Text)
            ' Pumping messages runs the queued Close, which disposes a form shown with Show.
            Application.DoEvents()
            Assert.True(form.IsDisposed)
        End Using
    End Sub

    <Fact>
    Public Sub ResetGoesBackToMinimum()
        Using form As New LightProgressBar_Test.Form1
            form.Show()
            Bar(form).Minimum = 5
            ' Three clicks of 10 from 5 give 35, so the reset must return to 5 rather than to 0.
            Click(form, "BtnIncreaseByValue", 3)
            Click(form, "BtnReset")
            Assert.Equal(5, Bar(form).Value)
        End Using
    End Sub

End Class
