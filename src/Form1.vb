' Converts dates between the Hijri calendar, typed as DD/MM/YYYY text in InDateH, and the
' Gregorian calendar, picked in InDateG, for Hijri years 1301 to 1450. Form1_Load fills
' HDateSequence with one digit per Hijri month and then converts today's date, so both controls
' start in step. CalcH_Click validates the text through Check_hdate, sums month lengths up to the
' chosen month and adds the resulting days to StartDate. CalcG_Click runs the same count
' backwards, subtracting month lengths from the days elapsed since StartDate. Both handlers read
' HDateSequence, so they depend on Form1_Load having run first.
Partial Public Class Form1

    ''' <summary>
    ''' Holds one digit per month, in order from month 1 of year 1301. A month lasts 29 days plus
    ''' that digit, so each month is 29 or 30 days long in both converters. Form1_Load builds it
    ''' from 150 twelve-digit rows, one row per year, for 1800 months in all.
    ''' </summary>
    Private HDateSequence As String
    ''' <summary>
    ''' Gregorian date that both converters treat as day 1 of month 1 of 1301. Entering 01/01/1301
    ''' gives DaysCount 1, which adds 0 days to this value.
    ''' </summary>
    Private StartDate As Object = #10/31/1883#

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub CalcH_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CalcH.Click

        Dim I As Integer
        Dim MonthsCount As Integer
        Dim DaysCount As Integer

        If Not Check_hdate() Then Exit Sub

        ' One-based count of months from the start of 1301 to the entered month. For 15/03/1302 it
        ' is (1302 - 1301) * 12 + 3 = 15, so the month's own digit is at index 14.
        MonthsCount = (CInt(Mid(InDateH.Text, 7, 4)) - 1301) * 12 + CInt(Mid(InDateH.Text, 4, 2))
        DaysCount = 0

        ' Adds the lengths of every month before the entered one, indices 0 to MonthsCount - 2.
        ' For MonthsCount 1 the loop runs no times and DaysCount stays 0.
        For I = 0 To MonthsCount - 2
            DaysCount += 29 + Val(HDateSequence.Chars(I))
        Next

        If CInt(Mid(InDateH.Text, 1, 2)) > 29 + Val(HDateSequence.Chars(I)) Then
            MsgBox("Invalid Date Day, 29 is the month end")
            Exit Sub
        End If

        DaysCount += CInt(Mid(InDateH.Text, 1, 2))

        ' DaysCount is one-based, so 1 is subtracted to land day 1 of 1301 exactly on StartDate.
        InDateG.Value = DateAdd(DateInterval.Day, DaysCount - 1, StartDate)

    End Sub
    Private Sub CalcG_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CalcG.Click

        Dim MonthIndex, DaysCount As Integer

        MonthIndex = 0
        ' Adding 1 makes StartDate itself day 1, the same numbering CalcH_Click uses. For InDateG
        ' equal to StartDate, DaysCount is 1, the loop does not run and the text becomes
        ' 01/01/1301.
        DaysCount = DateDiff(DateInterval.Day, StartDate, InDateG.Value) + 1

        ' Takes off whole months while the remaining days exceed the current month's length.
        ' MonthIndex ends as the zero-based month index.
        Do While DaysCount > 29 + Val(HDateSequence.Chars(MonthIndex))
            DaysCount = DaysCount - 29 - Val(HDateSequence.Chars(MonthIndex))
            MonthIndex += 1
        Loop

        ' For MonthIndex = 13, the month is 13 Mod 12 + 1 = 2 and the year is 1301 + 1 = 1302.
        InDateH.Text = Format(DaysCount, "00") & "/" & Format(MonthIndex Mod 12 + 1, "00") & "/" & CStr(1301 + MonthIndex \ 12)

    End Sub

    ''' <summary>
    ''' Builds the month table before anything reads it, then sets the Gregorian picker to the
    ''' current date and calls CalcG_Click directly, so InDateH shows the matching Hijri date on
    ''' startup.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The field starts as Nothing, which VB string concatenation treats as an empty string, so
        ' the first append yields just this row. Row order matters: each row is the next year, and
        ' the month index is the position in the whole string.
        HDateSequence += "111010010011"
        HDateSequence += "011101001001"
        HDateSequence += "011101100100"
        HDateSequence += "101101101010"
        HDateSequence += "010101110101"
        HDateSequence += "010010110110"
        HDateSequence += "101001010110"
        HDateSequence += "101101001010"
        HDateSequence += "110110100100"
        HDateSequence += "110111010010"
        HDateSequence += "010111011001"
        HDateSequence += "001011011100"
        HDateSequence += "100101011101"
        HDateSequence += "010010101101"
        HDateSequence += "101001010101"
        HDateSequence += "101101001010"
        HDateSequence += "101101101001"
        HDateSequence += "010101110100"
        HDateSequence += "100101110110"
        HDateSequence += "010010110111"
        HDateSequence += "001001010111"
        HDateSequence += "010100101011"
        HDateSequence += "011010010101"
        HDateSequence += "011011001010"
        HDateSequence += "101011010101"
        HDateSequence += "010101011011"
        HDateSequence += "001001011101"
        HDateSequence += "100100101101"
        HDateSequence += "110010010101"
        HDateSequence += "110101001010"
        HDateSequence += "111010100101"
        HDateSequence += "011011010010"
        HDateSequence += "101011010101"
        HDateSequence += "010101011010"
        HDateSequence += "101010101011"
        HDateSequence += "010101001011"
        HDateSequence += "011010100101"
        HDateSequence += "011101010010"
        HDateSequence += "101110101001"
        HDateSequence += "001101110100"
        HDateSequence += "101010110110"
        HDateSequence += "010101010110"
        HDateSequence += "101010101010"
        HDateSequence += "110101010010"
        HDateSequence += "110110101001"
        HDateSequence += "010111010100"
        HDateSequence += "101011101010"
        HDateSequence += "010011011101"
        HDateSequence += "001001101110"
        HDateSequence += "100100101110"
        HDateSequence += "101010100110"
        HDateSequence += "110101010100"
        HDateSequence += "110110101010"
        HDateSequence += "010110110101"
        HDateSequence += "001010110110"
        HDateSequence += "100100110111"
        HDateSequence += "010010011011"
        HDateSequence += "101001001011"
        HDateSequence += "101100100101"
        HDateSequence += "101101010100"
        HDateSequence += "101101101010"
        HDateSequence += "010101101101"
        HDateSequence += "010010101101"
        HDateSequence += "101001010101"
        HDateSequence += "110100100101"
        HDateSequence += "111010010010"
        HDateSequence += "111011001001"
        HDateSequence += "011011010100"
        HDateSequence += "101011101010"
        HDateSequence += "010101101011"
        HDateSequence += "010010101011"
        HDateSequence += "011010010101"
        HDateSequence += "101101001001"
        HDateSequence += "101110100100"
        HDateSequence += "101110110010"
        HDateSequence += "010110110101"
        HDateSequence += "001010111010"
        HDateSequence += "100101011011"
        HDateSequence += "010010101011"
        HDateSequence += "010101010101"
        HDateSequence += "011010110010"
        HDateSequence += "011011011001"
        HDateSequence += "001011101100"
        HDateSequence += "100101101110"
        HDateSequence += "010010101110"
        HDateSequence += "101001010110"
        HDateSequence += "110100101010"
        HDateSequence += "110101010101"
        HDateSequence += "010110101010"
        HDateSequence += "101010110101"
        HDateSequence += "010010111011"
        HDateSequence += "001001011011"
        HDateSequence += "100100101011"
        HDateSequence += "101010010101"
        HDateSequence += "101101001010"
        HDateSequence += "101110100101"
        HDateSequence += "010110101010"
        HDateSequence += "101010110101"
        HDateSequence += "010101010110"
        HDateSequence += "101010010110"
        HDateSequence += "110101001010"
        HDateSequence += "111010100101"
        HDateSequence += "011101010010"
        HDateSequence += "011011101001"
        HDateSequence += "001101101010"
        HDateSequence += "101010101101"
        HDateSequence += "010101010101"
        HDateSequence += "101010100101"
        HDateSequence += "101101010010"
        HDateSequence += "101110101001"
        HDateSequence += "010110110100"
        HDateSequence += "100110111010"
        HDateSequence += "010011011011"
        HDateSequence += "001001011101"
        HDateSequence += "010100101101"
        HDateSequence += "101010100101"
        HDateSequence += "101011010100"
        HDateSequence += "101011101010"
        HDateSequence += "010101101101"
        HDateSequence += "010010111101"
        HDateSequence += "001000111101"
        HDateSequence += "100100011101"
        HDateSequence += "101010010101"
        HDateSequence += "101101001010"
        HDateSequence += "101101011010"
        HDateSequence += "010101101101"
        HDateSequence += "001010110110"
        HDateSequence += "100100111011"
        HDateSequence += "010010011011"
        HDateSequence += "011001010101"
        HDateSequence += "011010101001"
        HDateSequence += "011101010100"
        HDateSequence += "101101101010"
        HDateSequence += "010101101100"
        HDateSequence += "101010101101"
        HDateSequence += "010101010101"
        HDateSequence += "101100101001"
        HDateSequence += "101110010010"
        HDateSequence += "101110101001"
        HDateSequence += "010111010100"
        HDateSequence += "101011011010"
        HDateSequence += "010101011010"
        HDateSequence += "101010101011"
        HDateSequence += "010110010101"
        HDateSequence += "011101001001"
        HDateSequence += "011101100100"
        HDateSequence += "101110101010"
        HDateSequence += "010110110101"
        HDateSequence += "001010110110"
        HDateSequence += "101001010110"

        InDateG.Value = Now
        ' Sender and e are passed as Nothing; the handler uses neither.
        CalcG_Click(Nothing, Nothing)

    End Sub

    ''' <summary>
    ''' Guard for CalcH_Click. It shows a message and returns False when the text fails a format or
    ''' range test. It returns True only when every field is numeric, the month is 1 to 12, the day
    ''' is 1 to 30 and the year is in range.
    ''' </summary>
    Private Function Check_hdate() As Boolean
        ' Fields are read at fixed positions DD/MM/YYYY, and the separator characters are not
        ' inspected. Month, day and year are compared as strings. For same-length digit strings
        ' this ordering matches numeric ordering. Day and month must also be at least 1.
        If IsNumeric(Mid(InDateH.Text, 7, 4)) = False Or IsNumeric(Mid(InDateH.Text, 4, 2)) = False Or IsNumeric(Mid(InDateH.Text, 1, 2)) = False Or Mid(InDateH.Text, 4, 2) > "12" Or Mid(InDateH.Text, 1, 2) > "30" Or Val(Mid(InDateH.Text, 4, 2)) < 1 Or Val(Mid(InDateH.Text, 1, 2)) < 1 Then
            MsgBox("Invalid Hijri Date the format is DD/MM/YYYY")
            Return False
        End If
        ' This is another string comparison on four characters. The range matches the 150 table
        ' rows, so the largest month count, 149 * 12 + 12 = 1800, reads at most index 1799, the
        ' last digit of HDateSequence.
        If Mid(InDateH.Text, 7, 4) < "1301" Or Mid(InDateH.Text, 7, 4) > "1450" Then
            MsgBox("Only converts Hijri date between 1301 to 1450")
            Return False
        End If
        Return True
    End Function
End Class
