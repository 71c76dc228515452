' The date rules of C日付 (src/C日付.vb) that the screens use to show and read dates.
Public Class C日付Tests

    <Fact>
    Public Sub 和暦変換_gives_the_era_and_its_letter_form()
        Dim d As New Date(2019, 4, 30)
        Assert.Equal("平成31年4月30日", C日付.和暦変換(d))
        Assert.Equal("H31年4月30日", C日付.和暦変換(d, C日付.書式_和暦年月日, 1))
        ' A value that is not a date comes back as its text.
        Assert.Equal("abc", C日付.和暦変換("abc"))
    End Sub

    <Fact>
    Public Sub 日付変換_reformats_and_gives_empty_text_on_a_bad_value()
        Assert.Equal("09:30", C日付.日付変換("0930", C日付.書式_時分区切りなし, C日付.書式_時分コロン))
        Assert.Equal("", C日付.日付変換("2599", C日付.書式_時分区切りなし, C日付.書式_時分コロン))
    End Sub

    <Fact>
    Public Sub TryParse_reads_a_western_date_and_keeps_the_old_value_on_failure()
        Dim d As Date = #1/2/2000#
        Assert.True(C日付.TryParse("2021/03/04", d))
        Assert.Equal(New Date(2021, 3, 4), d)
        Assert.False(C日付.TryParse("not a date", d))
        Assert.Equal(New Date(2021, 3, 4), d)
    End Sub
End Class
