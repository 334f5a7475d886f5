' A Windows Forms user control draws a horizontal progress fill with an optional caption label
' centered over it. Property setters check new values against the range, store them in private
' fields, then rebuild the caption text with SetCaption, re-center the label with
' SetLblValueInMiddle and call Refresh, which leads to OnPaint drawing a solid or gradient
' rectangle sized by Value over Maximum. PerformStep and Increment pass their target through
' GetNewValue, which clamps it to Minimum..Maximum before it is assigned to Value. Resize, font
' and fore-color events keep the label's position and look in step with the control. A rejected
' value shows a message box in design mode and is dropped silently at run time.
Imports System.ComponentModel

<System.ComponentModel.DefaultProperty("Value"), System.AttributeUsageAttribute(System.AttributeTargets.All)> _
Partial Public Class LightProgressBar
    Inherits System.Windows.Forms.UserControl

#Region "Enums"
    ''' <summary>
    ''' Selects which branch OnPaint takes: a flat fill in GradientColor1, or a blend from
    ''' GradientColor1 to GradientColor2.
    ''' </summary>
    Enum StyleModeEnum
        Solid
        Gradient
    End Enum

    ''' <summary>
    ''' Selects the text SetCaption builds: "Value/Maximum", a percentage, or both together.
    ''' </summary>
    Enum CaptionModeEnum
        Value
        Percent
        Both
    End Enum
#End Region

#Region "Member Variables"

    ''' <summary>
    ''' Through the setters these keep 0 &lt;= Minimum &lt;= Maximum, Maximum &gt; 0 and 0 &lt;=
    ''' Value &lt;= Maximum; the constructor assigns them directly, without those checks.
    ''' </summary>
    Private _Value As Integer
    Private _Minimum As Integer
    Private _Maximum As Integer
    Private _Stepping As Integer

    Private _GradientColor1 As Color
    Private _GradientColor2 As Color
    Private _GradientDirection As Drawing2D.LinearGradientMode

    Private _StyleMode As StyleModeEnum

    Private _CaptionMode As CaptionModeEnum
    ''' <summary>
    ''' Mirrors LblValue.Visible; the CaptionVisible setter changes both together.
    ''' </summary>
    Private _CaptionVisible As Boolean
    Private _BackColorCaption As Color

#End Region

#Region "Designer Properties"

    <Category("Data"), Browsable(True), _
     EditorBrowsable(ComponentModel.EditorBrowsableState.Always), _
     Description("H τρέχουσα τιμή στη Bar")> Public Property Value() As Integer
        Get
            Return _Value
        End Get
        Set(ByVal Value As Integer)
            ' An unchanged value returns at once, with no caption rebuild and no repaint.
            If Not (_Value = Value) Then
                If Value < 0 Then
                    If DesignMode Then
                        MsgBox("Πρέπει να δώσετε τιμή μεγαλύτερη ή ίση με το 0", MsgBoxStyle.Exclamation, Me.Name)
                    End If
                    Exit Property
                End If

                If Value > _Maximum Then
                    If DesignMode Then
                        MsgBox("Πρέπει να δώσετε τιμή μικρότερη ή ίση με τη μέγιστη", MsgBoxStyle.Exclamation, Me.Name)
                    End If
                    Exit Property
                End If

                ' Centering reads LblValue.Width, so it comes after the new text is in place.
                _Value = Value
                SetCaption()
                SetLblValueInMiddle()
                Me.Refresh()
            End If
        End Set
    End Property

    <Category("Data"), Browsable(True), _
     EditorBrowsable(ComponentModel.EditorBrowsableState.Always), _
     Description("H ελάχιστη τιμή στη Bar")> Public Property Minimum() As Integer
        Get
            Return _Minimum
        End Get
        Set(ByVal Value As Integer)
            ' Minimum feeds GetNewValue's clamp but not the fill width or the caption, so an
            ' accepted value only triggers a repaint.
            If Value > _Maximum Then
                If DesignMode Then
                    MsgBox("Δώσατε μεγαλύτερη τιμή από τη μέγιστη", MsgBoxStyle.Exclamation, Me.Name)
                End If
                Exit Property
            End If

            If Value < 0 Then
                If DesignMode Then
                    MsgBox("Πρέπει να δώσετε τιμή μεγαλύτερη ή ίση με το 0", MsgBoxStyle.Exclamation, Me.Name)
                End If
                Exit Property
            End If

            _Minimum = Value
            Me.Refresh()
        End Set
    End Property

    <Category("Data"), Browsable(True), _
     EditorBrowsable(ComponentModel.EditorBrowsableState.Always), _
     Description("H μέγιστη τιμή στη Bar")> Public Property Maximum() As Integer
        Get
            Return _Maximum
        End Get
        Set(ByVal Value As Integer)
            ' The order of checks matters only for which message shows: with Minimum 20, setting
            ' Maximum to 10 reports the Minimum conflict.
            If Value < _Minimum Then
                If DesignMode Then
                    MsgBox("Δώσατε μικρότερη τιμή από την ελάχιστη", MsgBoxStyle.Exclamation, Me.Name)
                End If
                Exit Property
            End If

            ' Rejecting 0 keeps the divisions by Maximum in SetCaption from dividing by zero.
            If Value <= 0 Then
                If DesignMode Then
                    MsgBox("Πρέπει να δώσετε τιμή μεγαλύτερη από το 0", MsgBoxStyle.Exclamation, Me.Name)
                End If
                Exit Property
            End If

            _Maximum = Value
            ' A Value above the new Maximum is brought down to it, as Value itself refuses to pass it.
            If _Value > _Maximum Then _Value = _Maximum
            SetCaption()
            SetLblValueInMiddle()
            Me.Refresh()
        End Set
    End Property

    <Category("Data"), Browsable(True), _
     EditorBrowsable(ComponentModel.EditorBrowsableState.Always), _
     Description("Το βήμα αύξησης της Bar")> Public Property Stepping() As Integer
        Get
            Return _Stepping
        End Get
        Set(ByVal Value As Integer)
            ' No range check: a zero step leaves Value where it is, and a negative step moves it
            ' down, clamped at Minimum by GetNewValue.
            If Not (_Stepping = Value) Then
                _Stepping = Value
            End If
        End Set
    End Property

    <Category("Appearance"), Browsable(True), _
         EditorBrowsable(ComponentModel.EditorBrowsableState.Always), _
         Description("Το 1o χρώμα για Gradient")> Public Property GradientColor1() As Color
        Get
            Return _GradientColor1
        End Get
        Set(ByVal Value As Color)
            ' Colour changes always repaint, since the Solid and Gradient styles both use
            ' GradientColor1, and only Gradient uses GradientColor2.
            If Value.Equals(_GradientColor1) = False Then
                _GradientColor1 = Value
                Me.Refresh()
            End If
        End Set
    End Property

    <Category("Appearance"), Browsable(True), _
     EditorBrowsable(ComponentModel.EditorBrowsableState.Always), _
     Description("Το 2o χρώμα για Gradient")> Public Property GradientColor2() As Color
        Get
            Return _GradientColor2
        End Get
        Set(ByVal Value As Color)
            If Value.Equals(_GradientColor2) = False Then
                _GradientColor2 = Value
                Me.Refresh()
            End If
        End Set
    End Property

    <Category("Appearance"), Browsable(True), _
         EditorBrowsable(ComponentModel.EditorBrowsableState.Always), _
         Description("H κατεύθυνση του Gradient")> Public Property GradientDirection() As Drawing2D.LinearGradientMode
        Get
            Return _GradientDirection
        End Get
        Set(ByVal Value As Drawing2D.LinearGradientMode)
            If Not (_GradientDirection = Value) Then
                _GradientDirection = Value
                ' The Solid branch ignores the direction, so a repaint is skipped in that mode.
                If _StyleMode = StyleModeEnum.Gradient Then
                    Me.Refresh()
                End If
            End If
        End Set
    End Property

    <Category("Appearance"), Browsable(True), _
         EditorBrowsable(ComponentModel.EditorBrowsableState.Always), _
         Description("Το StyleMode της μπάρας προόδου")> Public Property StyleMode() As StyleModeEnum
        Get
            Return _StyleMode
        End Get
        Set(ByVal Value As StyleModeEnum)
            If Not (_StyleMode = Value) Then
                _StyleMode = Value
                Me.Refresh()
            End If
        End Set
    End Property

    <Category("Appearance"), Browsable(True), _
             EditorBrowsable(ComponentModel.EditorBrowsableState.Always), _
             Description("Το CaptionMode της μπάρας προόδου")> Public Property CaptionMode() As CaptionModeEnum
        Get
            Return _CaptionMode
        End Get
        Set(ByVal Value As CaptionModeEnum)
            If Not (_CaptionMode = Value) Then
                _CaptionMode = Value
                SetCaption()
                SetLblValueInMiddle()
                Me.Refresh()
            End If
        End Set
    End Property

    <Category("Appearance"), Browsable(True), _
     EditorBrowsable(ComponentModel.EditorBrowsableState.Always), _
     Description("Να εμφανίζεται το Caption της μπάρας προόδου")> Public Property CaptionVisible() As Boolean
        Get
            Return _CaptionVisible
        End Get
        Set(ByVal Value As Boolean)
            If Not (_CaptionVisible = Value) Then
                _CaptionVisible = Value
                ' LblValue is a child control, so hiding it needs no change to OnPaint.
                LblValue.Visible = Value
            End If

            ' Runs even when the flag is unchanged, so setting it rebuilds the caption and
            ' re-centers the label.
            SetCaption()
            SetLblValueInMiddle()
            Me.Refresh()
        End Set
    End Property

    <Category("Appearance"), Browsable(True), _
     EditorBrowsable(ComponentModel.EditorBrowsableState.Always), _
     Description("Το BackColor του Caption")> Public Property BackColorCaption() As Color
        Get
            Return _BackColorCaption
        End Get
        Set(ByVal Value As Color)
            If Value.Equals(_BackColorCaption) = False Then
                _BackColorCaption = Value
                ' Only the label is recolored; the bar itself is not repainted.
                LblValue.BackColor = Value
            End If
        End Set
    End Property

    <Category("Appearance"), Browsable(True), _
     EditorBrowsable(ComponentModel.EditorBrowsableState.Always), _
     Description("Περί")> Public ReadOnly Property About() As String
        Get
            Return "LightProgressBar 1.0 - By Alex Sample"
        End Get
    End Property
#End Region

#Region "Paint Control"
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)

        ' The fill is measured on the whole client area, not on e.ClipRectangle, so a repaint of
        ' only part of the bar draws the same fill. VB "/" divides as Double, so the fill width
        ' is fractional. With Value 30, Maximum 100 and a client width of 159 it is 47.7. The
        ' Maximum setter rejects anything at or below 0, so this division always has a non-zero
        ' divisor.
        Dim rect As RectangleF = Me.ClientRectangle
        Dim progressWidth As Single = (Value / Maximum) * rect.Width

        ' With Value 0 the width is 0, so only the base background shows, and no brush is built on
        ' a zero-width rectangle.
        If progressWidth <= 0 Then Exit Sub

        Dim rectProgress As New RectangleF(rect.X, rect.Y, progressWidth, rect.Height)

        ' Each branch repaints the caption label at once, without pumping other messages mid-paint.
        Select Case _StyleMode
            ' Solid mode fills with GradientColor1 alone.
            Case StyleModeEnum.Solid
                Dim brushFill As New SolidBrush(_GradientColor1)
                e.Graphics.FillRectangle(brushFill, rectProgress)
                LblValue.Update()
                brushFill.Dispose()
                rectProgress = Nothing
            Case StyleModeEnum.Gradient
                ' The gradient spans only the filled rectangle, not the whole control, so the full
                ' sweep from Color1 to Color2 always fits the current fill and stretches as Value
                ' grows.
                Dim objBrush As New Drawing2D.LinearGradientBrush( _
                                                rectProgress _
                                                , _GradientColor1 _
                                                , _GradientColor2 _
                                                , _GradientDirection)

                e.Graphics.FillRectangle(objBrush, rectProgress)
                LblValue.Update()
                objBrush.Dispose()
                rectProgress = Nothing
        End Select
    End Sub

#End Region

#Region "LightProgressBar_Resize"
    ''' <summary>
    ''' Without re-centering, the label would stay at its old offset after the control changes size.
    ''' </summary>
    Private Sub LightProgressBar_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Resize
        SetLblValueInMiddle()
        Me.Refresh()
    End Sub

#End Region

#Region "LightProgressBar_FontChanged"
    Private Sub LightProgressBar_FontChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.FontChanged
        ' The label gets a new Font built from the control's family, size and style, so that the
        ' caption is re-centered at its new size.
        Me.LblValue.Font = New System.Drawing.Font(Me.Font.FontFamily, Me.Font.Size, Me.Font.Style)
        SetLblValueInMiddle()
        Me.Refresh()
    End Sub

#End Region

#Region "LightProgressBar_ForeColorChanged"
    Private Sub LightProgressBar_ForeColorChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.ForeColorChanged
        Me.LblValue.ForeColor = Me.ForeColor
        Me.Refresh()
    End Sub

#End Region

#Region "New"
    Public Sub New()
        MyBase.New()

        InitializeComponent()

        ' Fields are set directly, bypassing the setters, and SetCaption is not called here, so
        ' caption text is first computed on the next change to Value, Maximum, CaptionMode or
        ' CaptionVisible.
        _Value = 0
        _Minimum = 0
        _Maximum = 100
        _Stepping = 10

        _GradientColor1 = Color.Orange
        _GradientColor2 = Color.Yellow
        _GradientDirection = Drawing2D.LinearGradientMode.ForwardDiagonal

        _StyleMode = StyleModeEnum.Gradient

        _CaptionMode = CaptionModeEnum.Percent
        _CaptionVisible = False
        ' The caption background copies BackColor once, at construction; a later BackColor change
        ' is not followed unless BackColorCaption is set.
        _BackColorCaption = Me.BackColor

        ' LblValue must already exist here, so these lines rely on InitializeComponent having run
        ' above.
        LblValue.BackColor = _BackColorCaption
        LblValue.Visible = _CaptionVisible

        Me.BorderStyle = BorderStyle.Fixed3D
    End Sub

#End Region

#Region "SetLblValueInMiddle"
    ''' <summary>
    ''' Ορίζει το LblValue στην μέση της μπάρας
    ''' </summary>
    Private Sub SetLblValueInMiddle()
        ' Halves are taken before rounding. With Width 200 and label width 50, Left = 100 - 25 + 2
        ' = 77; with Height 30 and label height 13, Top = 15 - 6.5 - 2 = 6.5, which CInt rounds to
        ' the even 6.
        LblValue.Left = CInt(Me.Width / 2 - LblValue.Width / 2 + 2)
        LblValue.Top = CInt(Me.Height / 2 - LblValue.Height / 2 - 2)
    End Sub
#End Region

#Region "SetCaption"
    Private Sub SetCaption()
        ' Text uses the fields, not the properties. With Value 1 and Maximum 3, Value mode gives
        ' "1/3", Percent gives "33.33%" (the format keeps at most two decimals), and Both gives
        ' "1/3  (33.33%)".
        Select Case _CaptionMode
            Case CaptionModeEnum.Value
                LblValue.Text = CStr(_Value) & "/" & CStr(_Maximum)
            Case CaptionModeEnum.Percent
                LblValue.Text = Format(_Value / _Maximum * 100, "##0.##") & "%"
            Case CaptionModeEnum.Both
                LblValue.Text = CStr(_Value) & "/" & CStr(_Maximum) & "  (" & Format(_Value / _Maximum * 100, "##0.##") & "%)"
        End Select
    End Sub

#End Region

#Region "PerformStep & Increment"
    Public Sub PerformStep()
        ' Going through the Value property keeps its checks and caption update. With Value 95,
        ' Stepping 10 and Maximum 100, 105 is clamped to 100.
        Value = GetNewValue(Value + Stepping)
        ' If the clamped value equals the current one, the setter does nothing, and this call is
        ' what still repaints.
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' A negative incValue moves the bar down. With Value 30 and Minimum 0, Increment(-50) clamps
    ''' -20 to 0.
    ''' </summary>
    Public Sub Increment(ByVal incValue As Integer)
        Value = GetNewValue(Value + incValue)
        Me.Refresh()
    End Sub

#End Region

    ''' <summary>
    ''' Minimum is tested first; since the setters keep Minimum &lt;= Maximum, the two bounds never
    ''' conflict, and a value inside them is returned unchanged.
    ''' </summary>
    Private Function GetNewValue(ByVal newValue As Integer) As Integer
        If newValue < Minimum Then
            Return Minimum
        ElseIf newValue > Maximum Then
            Return Maximum
        Else
            Return newValue
        End If
    End Function

End Class
