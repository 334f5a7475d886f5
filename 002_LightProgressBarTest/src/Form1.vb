''' <summary>
''' Drives the LProgressBar1 control from the form's buttons and a text box. On load, the text box
''' shows the control's current Stepping. The buttons advance the bar by a fixed value, by one step,
''' or through a timed simulation, or reset it. A new Stepping is applied only when the text box
''' validates.
''' </summary>
Public Class Form1

    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.txtStepping.Text = Me.LProgressBar1.Stepping

    End Sub

    Private Sub BtnIncrease_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnIncreaseByValue.Click
        Me.LProgressBar1.Increment(10)
    End Sub

    Private Sub btnIcreaseByStep_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIcreaseByStep.Click
        Me.LProgressBar1.PerformStep()
    End Sub

    Private Sub btnSimulation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSimulation.Click
        Dim i As Integer
        Dim n As Long
        For i = 1 To 100
            Me.LProgressBar1.Increment(1)
            ' The empty loop only burns time, so the 100 increments of 1 appear spread out rather
            ' than instant.
            For n = 1 To 10000000
            Next

        Next
    End Sub

    Private Sub BtnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnReset.Click
        LProgressBar1.Value = LProgressBar1.Minimum

    End Sub

    Private Sub txtStepping_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtStepping.Validating
        Dim iValue As Integer
        Try
            ' Non-numeric text such as "abc" makes CInt throw, as would an exception from the
            ' Stepping setter; both reach the warning box, which then reselects the text box.
            iValue = CInt(Me.txtStepping.Text)
            Me.LProgressBar1.Stepping = iValue
        Catch ex As Exception
            MsgBox("Δεν δώσατε έγκυρο ακέραιο αριθμό", MsgBoxStyle.Exclamation, "Stepping")
            Me.txtStepping.Select()
        End Try
    End Sub
End Class
