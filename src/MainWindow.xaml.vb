' Drives a converter window with five independent panels (temperature, weight, speed,
' centimetre/inch/millimetre length and metre/foot/yard length), each made of three radio buttons,
' one slider and three readouts. A radio button's Checked handler picks which unit the slider is
' read in, stores that panel's unit suffixes in the class fields, sets the slider range and
' redraws all three readouts. The panel's ValueChanged handler reads the same suffix fields and
' repeats the formulas for whichever radio button is checked, so each formula exists twice and
' both copies must change together. Panels share no state with each other. The remaining handlers
' move, minimise or close the window and open fixed web pages.
Imports System.Windows.Controls
Class MainWindow
    ''' <summary>
    ''' Unit suffixes for each panel's readouts. Readout 3 always shows the slider's own unit, and
    ''' readouts 1 and 2 show the converted units. They stay Nothing until a radio button of that
    ''' panel is checked, and concatenating Nothing yields just the number, so until then the
    ''' readouts show no unit.
    ''' </summary>
    Dim Temp1Symbol, Temp2Symbol, Temp3Symbol As String
    Dim Weight1Symbol, Weight2Symbol, Weight3Symbol As String
    Dim Speed1Symbol, Speed2Symbol, Speed3Symbol As String
    Dim Length1Symbol, Length2Symbol, Length3Symbol As String
    ''' <summary>
    ''' In these names, the first digit after "Length" marks the metre/foot/yard panel and the last
    ''' digit the readout, matching the Length2Text1..3 controls.
    ''' </summary>
    Dim Length21Symbol, Length22Symbol, Length23Symbol As String

    ''' <summary>
    ''' DragMove requires the left button to be held down, which this event guarantees. It lets the
    ''' user drag the window by this rectangle.
    ''' </summary>
    Private Sub Rectangle_MouseLeftButtonDown(sender As Object, e As System.Windows.Input.MouseButtonEventArgs)
        DragMove()
    End Sub

    Private Sub CloseButton_Click(sender As Object, e As System.Windows.RoutedEventArgs) Handles CloseButton.Click
        Close()
    End Sub

    Private Sub MinimiseButton_Click(sender As Object, e As System.Windows.RoutedEventArgs) Handles MinimiseButton.Click
        WindowState = Windows.WindowState.Minimized
    End Sub

    ''' <summary>
    ''' Celsius mode reads the slider as °C over -50..1000. The suffixes are set before the range
    ''' changes, so any ValueChanged raised when WPF clamps the value already uses the new suffixes.
    ''' Switching modes never converts the slider value; the same number is simply reread in the new
    ''' unit.
    ''' </summary>
    Private Sub RadioTemp1_Checked(sender As Object, e As System.Windows.RoutedEventArgs) Handles RadioTemp1.Checked
        Temp1Symbol = " °F"
        Temp2Symbol = " °K"
        Temp3Symbol = " °C"
        TempSlider.Minimum = -50
        TempSlider.Maximum = 1000
        TempText3.Text = FormatNumber(TempSlider.Value, 0) & Temp3Symbol
        ' Example: 100 on the slider gives 1.8*100+32 = 212 °F, and 100+273.15 = 373.15, which
        ' FormatNumber rounds to 373 °K.
        TempText1.Text = FormatNumber(1.8 * TempSlider.Value + 32, 0) & Temp1Symbol
        TempText2.Text = FormatNumber(TempSlider.Value + 273.15, 0) & Temp2Symbol
    End Sub

    Private Sub RadioTemp2_Checked(sender As Object, e As System.Windows.RoutedEventArgs) Handles RadioTemp2.Checked
        Temp1Symbol = " °C"
        Temp2Symbol = " °K"
        Temp3Symbol = " °F"
        TempSlider.Minimum = -50
        TempSlider.Maximum = 1000
        TempText3.Text = FormatNumber(TempSlider.Value, 0) & Temp3Symbol
        ' In VB the / operator does Double division, so 5/9 is not truncated to zero. For example,
        ' 212 gives 5/9*180 = 100 °C, and 100+273.15 rounds to 373.
        TempText1.Text = FormatNumber(5 / 9 * (TempSlider.Value - 32), 0) & Temp1Symbol
        TempText2.Text = FormatNumber(5 / 9 * (TempSlider.Value - 32) + 273.15, 0) & Temp2Symbol
    End Sub

    ''' <summary>
    ''' Kelvin mode has a minimum of 0. Switching here from a negative Celsius or Fahrenheit reading
    ''' clamps the slider to 0 instead of converting it.
    ''' </summary>
    Private Sub RadioTemp3_Checked(sender As Object, e As System.Windows.RoutedEventArgs) Handles RadioTemp3.Checked
        Temp1Symbol = " °C"
        Temp2Symbol = " °F"
        Temp3Symbol = " °K"
        TempSlider.Minimum = 0
        TempSlider.Maximum = 1000
        TempText3.Text = FormatNumber(TempSlider.Value, 0) & Temp3Symbol
        TempText1.Text = FormatNumber(TempSlider.Value - 273.15, 0) & Temp1Symbol
        ' Example: 300 gives 26.85, shown as 27 °C, and 1.8*26.85+32 = 80.33, shown as 80 °F.
        TempText2.Text = FormatNumber(1.8 * (TempSlider.Value - 273.15) + 32, 0) & Temp2Symbol
    End Sub

    ''' <summary>
    ''' Runs on every slider move, and also when a Checked handler's new Minimum or Maximum forces
    ''' the value back into range. Only the slider-unit readout is written before the branch, so if
    ''' no radio button is checked the other two keep their old text. FormatNumber uses the current
    ''' culture, so large values gain group separators. Each branch must stay identical to its
    ''' Checked handler.
    ''' </summary>
    Sub TempSlider_ValueChanged(ByVal sender As Object, ByVal e As System.Windows.RoutedPropertyChangedEventArgs(Of Double)) Handles TempSlider.ValueChanged
        TempText3.Text = FormatNumber(TempSlider.Value, 0) & Temp3Symbol
        If RadioTemp1.IsChecked = True Then
            TempText1.Text = FormatNumber(1.8 * TempSlider.Value + 32, 0) & Temp1Symbol
            TempText2.Text = FormatNumber(TempSlider.Value + 273.15, 0) & Temp2Symbol
        ElseIf RadioTemp2.IsChecked = True Then
            TempText1.Text = FormatNumber(5 / 9 * (TempSlider.Value - 32), 0) & Temp1Symbol
            TempText2.Text = FormatNumber(5 / 9 * (TempSlider.Value - 32) + 273.15, 0) & Temp2Symbol
        ElseIf RadioTemp3.IsChecked = True Then
            TempText1.Text = FormatNumber(TempSlider.Value - 273.15, 0) & Temp1Symbol
            TempText2.Text = FormatNumber(1.8 * (TempSlider.Value - 273.15) + 32, 0) & Temp2Symbol
        End If
    End Sub

    ''' <summary>
    ''' Pounds mode runs over 0..2205. 0.0714... is 1/14, for 14 pounds to the stone. Example: 140
    ''' lbs gives 63.5 Kgs and 10.0 St; the converted readouts keep one decimal, while the slider
    ''' unit shows none.
    ''' </summary>
    Private Sub RadioWeight1_Checked(sender As Object, e As System.Windows.RoutedEventArgs) Handles RadioWeight1.Checked
        Weight1Symbol = " Kgs"
        Weight2Symbol = " St"
        Weight3Symbol = " Lbs"
        WeightSlider.Minimum = 0
        WeightSlider.Maximum = 2205
        WeightText3.Text = FormatNumber(WeightSlider.Value, 0) & Weight3Symbol
        WeightText1.Text = FormatNumber(0.45359237 * WeightSlider.Value, 1) & Weight1Symbol
        WeightText2.Text = FormatNumber(0.07142857142857142 * WeightSlider.Value, 1) & Weight2Symbol
    End Sub

    ''' <summary>
    ''' Kilogram mode runs over 0..1000. 0.1574... equals 2.2046.../14, converting kilograms
    ''' straight to stone. Example: 100 kg gives 220.5 Lbs and 15.7 St. Lowering the maximum from
    ''' 2205 clamps a larger slider value to 1000 rather than converting it.
    ''' </summary>
    Private Sub RadioWeight2_Checked(sender As Object, e As System.Windows.RoutedEventArgs) Handles RadioWeight2.Checked
        Weight1Symbol = " Lbs"
        Weight2Symbol = " St"
        Weight3Symbol = " Kgs"
        WeightSlider.Minimum = 0
        WeightSlider.Maximum = 1000
        WeightText3.Text = FormatNumber(WeightSlider.Value, 0) & Weight3Symbol
        WeightText1.Text = FormatNumber(2.2046226218487757 * WeightSlider.Value, 1) & Weight1Symbol
        WeightText2.Text = FormatNumber(0.15747304441776971 * WeightSlider.Value, 1) & Weight2Symbol
    End Sub

    ''' <summary>
    ''' Stone mode runs over 0..100. Example: 10 st gives 63.5 Kgs and 140.0 Lbs.
    ''' </summary>
    Private Sub RadioWeight3_Checked(sender As Object, e As System.Windows.RoutedEventArgs) Handles RadioWeight3.Checked
        Weight1Symbol = " Kgs"
        Weight2Symbol = " Lbs"
        Weight3Symbol = " St"
        WeightSlider.Minimum = 0
        WeightSlider.Maximum = 100
        WeightText3.Text = FormatNumber(WeightSlider.Value, 0) & Weight3Symbol
        WeightText1.Text = FormatNumber(6.35029318 * WeightSlider.Value, 1) & Weight1Symbol
        WeightText2.Text = FormatNumber(14 * WeightSlider.Value, 1) & Weight2Symbol
    End Sub

    ''' <summary>
    ''' Follows the same pattern as the temperature refresh: the suffix fields come from the last
    ''' Checked handler, and each branch mirrors one of those handlers.
    ''' </summary>
    Sub WeightSlider_ValueChanged(ByVal sender As Object, ByVal e As System.Windows.RoutedPropertyChangedEventArgs(Of Double)) Handles WeightSlider.ValueChanged
        WeightText3.Text = FormatNumber(WeightSlider.Value, 0) & Weight3Symbol
        If RadioWeight1.IsChecked = True Then
            WeightText1.Text = FormatNumber(0.45359237 * WeightSlider.Value, 1) & Weight1Symbol
            WeightText2.Text = FormatNumber(0.07142857142857142 * WeightSlider.Value, 1) & Weight2Symbol
        ElseIf RadioWeight2.IsChecked = True Then
            WeightText1.Text = FormatNumber(2.2046226218487757 * WeightSlider.Value, 1) & Weight1Symbol
            WeightText2.Text = FormatNumber(0.15747304441776971 * WeightSlider.Value, 1) & Weight2Symbol
        ElseIf RadioWeight3.IsChecked = True Then
            WeightText1.Text = FormatNumber(6.35029318 * WeightSlider.Value, 1) & Weight1Symbol
            WeightText2.Text = FormatNumber(14 * WeightSlider.Value, 1) & Weight2Symbol
        End If
    End Sub

    ''' <summary>
    ''' Kilometres per hour mode: dividing by 1.609344 gives miles per hour and dividing by 1.852
    ''' gives knots, so 100 gives 62.1 Mph and 54.0 Kn. All three speed modes share the 0..1000
    ''' range, so switching among them never clamps the value.
    ''' </summary>
    Private Sub RadioSpeed1_Checked(sender As Object, e As System.Windows.RoutedEventArgs) Handles RadioSpeed1.Checked
        Speed1Symbol = " Mph"
        Speed2Symbol = " Kn"
        Speed3Symbol = " Kph"
        SpeedSlider.Minimum = 0
        SpeedSlider.Maximum = 1000
        SpeedText3.Text = FormatNumber(SpeedSlider.Value, 0) & Speed3Symbol
        SpeedText1.Text = FormatNumber(SpeedSlider.Value / 1.609344, 1) & Speed1Symbol
        SpeedText2.Text = FormatNumber(SpeedSlider.Value / 1.852, 1) & Speed2Symbol
    End Sub

    ''' <summary>
    ''' Miles per hour mode: 1.15077945 is miles per hour per knot, so 100 gives 160.9 Kph and 86.9
    ''' Kn.
    ''' </summary>
    Private Sub RadioSpeed2_Checked(sender As Object, e As System.Windows.RoutedEventArgs) Handles RadioSpeed2.Checked
        Speed1Symbol = " Kph"
        Speed2Symbol = " Kn"
        Speed3Symbol = " Mph"
        SpeedSlider.Minimum = 0
        SpeedSlider.Maximum = 1000
        SpeedText3.Text = FormatNumber(SpeedSlider.Value, 0) & Speed3Symbol
        SpeedText1.Text = FormatNumber(SpeedSlider.Value * 1.609344, 1) & Speed1Symbol
        SpeedText2.Text = FormatNumber(SpeedSlider.Value / 1.15077945, 1) & Speed2Symbol
    End Sub

    ''' <summary>
    ''' Knots mode: 100 gives 185.2 Kph and 115.1 Mph.
    ''' </summary>
    Private Sub RadioSpeed3_Checked(sender As Object, e As System.Windows.RoutedEventArgs) Handles RadioSpeed3.Checked
        Speed1Symbol = " Kph"
        Speed2Symbol = " Mph"
        Speed3Symbol = " Kn"
        SpeedSlider.Minimum = 0
        SpeedSlider.Maximum = 1000
        SpeedText3.Text = FormatNumber(SpeedSlider.Value, 0) & Speed3Symbol
        SpeedText1.Text = FormatNumber(SpeedSlider.Value * 1.852, 1) & Speed1Symbol
        SpeedText2.Text = FormatNumber(SpeedSlider.Value * 1.15077945, 1) & Speed2Symbol
    End Sub

    ''' <summary>
    ''' Speed refresh. Its branches must match the three Checked handlers above, formula for
    ''' formula.
    ''' </summary>
    Sub SpeedSlider_ValueChanged(ByVal sender As Object, ByVal e As System.Windows.RoutedPropertyChangedEventArgs(Of Double)) Handles SpeedSlider.ValueChanged
        SpeedText3.Text = FormatNumber(SpeedSlider.Value, 0) & Speed3Symbol
        If RadioSpeed1.IsChecked = True Then
            SpeedText1.Text = FormatNumber(SpeedSlider.Value / 1.609344, 1) & Speed1Symbol
            SpeedText2.Text = FormatNumber(SpeedSlider.Value / 1.852, 1) & Speed2Symbol
        ElseIf RadioSpeed2.IsChecked = True Then
            SpeedText1.Text = FormatNumber(SpeedSlider.Value * 1.609344, 1) & Speed1Symbol
            SpeedText2.Text = FormatNumber(SpeedSlider.Value / 1.15077945, 1) & Speed2Symbol
        ElseIf RadioSpeed3.IsChecked = True Then
            SpeedText1.Text = FormatNumber(SpeedSlider.Value * 1.852, 1) & Speed1Symbol
            SpeedText2.Text = FormatNumber(SpeedSlider.Value * 1.15077945, 1) & Speed2Symbol
        End If
    End Sub

    ''' <summary>
    ''' Centimetre mode runs over 0..100. Example: 10 cm gives 3.9 In and 100.0 Mm.
    ''' </summary>
    Private Sub RadioLength1_Checked(sender As Object, e As System.Windows.RoutedEventArgs) Handles RadioLength1.Checked
        Length1Symbol = " In"
        Length2Symbol = " Mm"
        Length3Symbol = " Cm"
        LengthSlider.Minimum = 0
        LengthSlider.Maximum = 100
        LengthText3.Text = FormatNumber(LengthSlider.Value, 0) & Length3Symbol
        LengthText1.Text = FormatNumber(LengthSlider.Value * 0.3937, 1) & Length1Symbol
        LengthText2.Text = FormatNumber(LengthSlider.Value * 10, 1) & Length2Symbol
    End Sub

    ''' <summary>
    ''' Inch mode runs over 0..100. Example: 10 in gives 25.4 Cm and 254.0 Mm.
    ''' </summary>
    Private Sub RadioLength2_Checked(sender As Object, e As System.Windows.RoutedEventArgs) Handles RadioLength2.Checked
        Length1Symbol = " Cm"
        Length2Symbol = " Mm"
        Length3Symbol = " In"
        LengthSlider.Minimum = 0
        LengthSlider.Maximum = 100
        LengthText3.Text = FormatNumber(LengthSlider.Value, 0) & Length3Symbol
        LengthText1.Text = FormatNumber(LengthSlider.Value * 2.54, 1) & Length1Symbol
        LengthText2.Text = FormatNumber(LengthSlider.Value * 25.4, 1) & Length2Symbol
    End Sub

    ''' <summary>
    ''' Millimetre mode alone widens the range to 0..1000, so switching back to centimetres or
    ''' inches clamps any value above 100 down to 100. Example: 250 mm gives 25.0 Cm and 9.8 In.
    ''' </summary>
    Private Sub RadioLength3_Checked(sender As Object, e As System.Windows.RoutedEventArgs) Handles RadioLength3.Checked
        Length1Symbol = " Cm"
        Length2Symbol = " In"
        Length3Symbol = " Mm"
        LengthSlider.Minimum = 0
        LengthSlider.Maximum = 1000
        LengthText3.Text = FormatNumber(LengthSlider.Value, 0) & Length3Symbol
        LengthText1.Text = FormatNumber(LengthSlider.Value / 10, 1) & Length1Symbol
        LengthText2.Text = FormatNumber(LengthSlider.Value * 0.03937, 1) & Length2Symbol
    End Sub

    ''' <summary>
    ''' Refresh for the centimetre/inch/millimetre panel. Each branch repeats its Checked handler's
    ''' formulas.
    ''' </summary>
    Sub LengthSlider_ValueChanged(ByVal sender As Object, ByVal e As System.Windows.RoutedPropertyChangedEventArgs(Of Double)) Handles LengthSlider.ValueChanged
        LengthText3.Text = FormatNumber(LengthSlider.Value, 0) & Length3Symbol
        If RadioLength1.IsChecked = True Then
            LengthText1.Text = FormatNumber(LengthSlider.Value * 0.3937, 1) & Length1Symbol
            LengthText2.Text = FormatNumber(LengthSlider.Value * 10, 1) & Length2Symbol
        ElseIf RadioLength2.IsChecked = True Then
            LengthText1.Text = FormatNumber(LengthSlider.Value * 2.54, 1) & Length1Symbol
            LengthText2.Text = FormatNumber(LengthSlider.Value * 25.4, 1) & Length2Symbol
        ElseIf RadioLength3.IsChecked = True Then
            LengthText1.Text = FormatNumber(LengthSlider.Value / 10, 1) & Length1Symbol
            LengthText2.Text = FormatNumber(LengthSlider.Value * 0.03937, 1) & Length2Symbol
        End If
    End Sub

    ''' <summary>
    ''' Metre mode: 100 m gives 328.1 Ft and 109.4 Yds. All three modes of this panel share 0..1000,
    ''' so switching only rereads the number.
    ''' </summary>
    Private Sub RadioLength21_Checked(sender As Object, e As System.Windows.RoutedEventArgs) Handles RadioLength21.Checked
        Length21Symbol = " Ft"
        Length22Symbol = " Yds"
        Length23Symbol = " M"
        Length2Slider.Minimum = 0
        Length2Slider.Maximum = 1000
        Length2Text3.Text = FormatNumber(Length2Slider.Value, 0) & Length23Symbol
        Length2Text1.Text = FormatNumber(Length2Slider.Value * 3.28084, 1) & Length21Symbol
        Length2Text2.Text = FormatNumber(Length2Slider.Value * 1.094, 1) & Length22Symbol
    End Sub

    ''' <summary>
    ''' Foot mode: 30 ft gives 9.1 M and 10.0 Yds.
    ''' </summary>
    Private Sub RadioLength22_Checked(sender As Object, e As System.Windows.RoutedEventArgs) Handles RadioLength22.Checked
        Length21Symbol = " M"
        Length22Symbol = " Yds"
        Length23Symbol = " Ft"
        Length2Slider.Minimum = 0
        Length2Slider.Maximum = 1000
        Length2Text3.Text = FormatNumber(Length2Slider.Value, 0) & Length23Symbol
        Length2Text1.Text = FormatNumber(Length2Slider.Value * 0.3048, 1) & Length21Symbol
        Length2Text2.Text = FormatNumber(Length2Slider.Value / 3, 1) & Length22Symbol
    End Sub

    ''' <summary>
    ''' Yard mode: 10 yds gives 9.1 M and 30.0 Ft.
    ''' </summary>
    Private Sub RadioLength23_Checked(sender As Object, e As System.Windows.RoutedEventArgs) Handles RadioLength23.Checked
        Length21Symbol = " M"
        Length22Symbol = " Ft"
        Length23Symbol = " Yds"
        Length2Slider.Minimum = 0
        Length2Slider.Maximum = 1000
        Length2Text3.Text = FormatNumber(Length2Slider.Value, 0) & Length23Symbol
        Length2Text1.Text = FormatNumber(Length2Slider.Value * 0.9144, 1) & Length21Symbol
        Length2Text2.Text = FormatNumber(Length2Slider.Value * 3, 1) & Length22Symbol
    End Sub

    ''' <summary>
    ''' Refresh for the metre/foot/yard panel, mirroring its three Checked handlers.
    ''' </summary>
    Sub Length2Slider_ValueChanged(ByVal sender As Object, ByVal e As System.Windows.RoutedPropertyChangedEventArgs(Of Double)) Handles Length2Slider.ValueChanged
        Length2Text3.Text = FormatNumber(Length2Slider.Value, 0) & Length23Symbol
        If RadioLength21.IsChecked = True Then
            Length2Text1.Text = FormatNumber(Length2Slider.Value * 3.28084, 1) & Length21Symbol
            Length2Text2.Text = FormatNumber(Length2Slider.Value * 1.094, 1) & Length22Symbol
        ElseIf RadioLength22.IsChecked = True Then
            Length2Text1.Text = FormatNumber(Length2Slider.Value * 0.3048, 1) & Length21Symbol
            Length2Text2.Text = FormatNumber(Length2Slider.Value / 3, 1) & Length22Symbol
        ElseIf RadioLength23.IsChecked = True Then
            Length2Text1.Text = FormatNumber(Length2Slider.Value * 0.9144, 1) & Length21Symbol
            Length2Text2.Text = FormatNumber(Length2Slider.Value * 3, 1) & Length22Symbol
        End If
    End Sub

    ''' <summary>
    ''' Passes a fixed web address to Process.Start so the system opens it. The handler ignores its
    ''' arguments.
    ''' </summary>
    Private Sub SupportButton_Click(sender As Object, e As System.Windows.RoutedEventArgs)
        System.Diagnostics.Process.Start("https://www.paypal.com/cgi-bin/webscr?cmd=_s-xclick&hosted_button_id=YOUR_BUTTON_ID")
    End Sub

    ''' <summary>
    ''' Follows the same pattern as the support button, with a different fixed address.
    ''' </summary>
    Private Sub CnetButton_Click(sender As Object, e As System.Windows.RoutedEventArgs)
        System.Diagnostics.Process.Start("http://downloads.example/windows/publisher-page.html")
    End Sub

End Class
