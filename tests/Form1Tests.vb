''' <summary>
''' Drives Form1 as the program does: Show runs Form1_Load, then a button click converts.
''' </summary>
Public Class Form1Tests

    ''' <summary>
    ''' Clicks Button and closes the message box it shows, if any. Returns the box's text, or
    ''' Nothing when no box was shown. Mono's message box is a form in Application.OpenForms.
    ''' </summary>
    Private Function ClickAndCloseBox(ByVal Owner As Form1, ByVal Button As Button) As String
        Dim Shown As String = Nothing
        ' The box is modal, so PerformClick blocks until it closes; this WinForms timer still
        ' ticks inside the box's message loop, which lets the handler close it and lets
        ' PerformClick return.
        Dim Closer As New Timer With {.Interval = 200}
        AddHandler Closer.Tick, Sub()
                                    ' ToList takes a snapshot because closing a form removes it
                                    ' from OpenForms during the loop.
                                    For Each Box As Form In Application.OpenForms.Cast(Of Form).ToList()
                                        If Box IsNot Owner Then
                                            ' Reads the private msgbox_text field by reflection,
                                            ' so this depends on that field name existing on the
                                            ' box's type.
                                            Shown = CStr(Box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Box))
                                            Box.Close()
                                        End If
                                    Next
                                End Sub
        Closer.Start()
        Button.PerformClick()
        ' If no box appeared, the handler never set Shown and Nothing is returned.
        Closer.Stop()
        Return Shown
    End Function

    <Fact>
    Public Sub Start_ShowsTodayInBothFields()
        Dim Hijri As New UmAlQuraCalendar
        Using Form As New Form1
            Form.Show()
            Assert.Equal(Today, Form.InDateG.Value.Date)
            ' Day and month are padded to two digits and the year is not, e.g. "01/01/1420".
            Assert.Equal(Format(Hijri.GetDayOfMonth(Today), "00") & "/" & Format(Hijri.GetMonth(Today), "00") & "/" & Hijri.GetYear(Today), Form.InDateH.Text)
        End Using
    End Sub

    <Fact>
    Public Sub CalcG_ConvertsGregorianToHijri()
        Using Form As New Form1
            Form.Show()
            ' The test pairs this date with 01/01/1420 in UmAlQuraCalendar;
            ' CalcH_ConvertsHijriToGregorian checks the reverse direction.
            Form.InDateG.Value = #4/17/1999#
            Assert.Null(ClickAndCloseBox(Form, Form.CalcG))
            Assert.Equal("01/01/1420", Form.InDateH.Text)
        End Using
    End Sub

    <Fact>
    Public Sub CalcH_ConvertsHijriToGregorian()
        Using Form As New Form1
            Form.Show()
            Form.InDateH.Text = "01/01/1420"
            Assert.Null(ClickAndCloseBox(Form, Form.CalcH))
            Assert.Equal(#4/17/1999#, Form.InDateG.Value.Date)
        End Using
    End Sub

    ''' <summary>
    ''' Each message must match the box text exactly, character for character.
    ''' </summary>
    <Theory>
    <InlineData("", "Invalid Hijri Date the format is DD/MM/YYYY")>
    <InlineData("00/01/1420", "Invalid Hijri Date the format is DD/MM/YYYY")>
    <InlineData("01/00/1420", "Invalid Hijri Date the format is DD/MM/YYYY")>
    <InlineData("01/01/1300", "Only converts Hijri date between 1301 to 1450")>
    <InlineData("30/01/1302", "Invalid Date Day, 29 is the month end")>
    Public Sub CalcH_AnswersBadInputWithAMessage(ByVal Input As String, ByVal Message As String)
        Using Form As New Form1
            Form.Show()
            ' Captured so the test can check that rejected input leaves the Gregorian field
            ' unchanged.
            Dim Before As Date = Form.InDateG.Value
            Form.InDateH.Text = Input
            Assert.Equal(Message, ClickAndCloseBox(Form, Form.CalcH))
            Assert.Equal(Before, Form.InDateG.Value)
        End Using
    End Sub

End Class
