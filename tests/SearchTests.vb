''' <summary>
''' Checks the appointment search on the main window and the era conversion of birthdays. The search
''' tests fill the filter controls, press Search, and compare grid columns and recorded messages
''' against the prepared data; the era test feeds boundary dates straight to
''' Convert_ORCADate_Wareki2.
''' </summary>
Public Class SearchTests

    ''' <summary>
    ''' Every row's cell at the given column index, as strings, in grid order.
    ''' </summary>
    Private Shared Function Column(ByVal main As frmMain, ByVal index As Integer) As String()
        Return main.dgvData.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(index).Value)).ToArray()
    End Function

    <Fact>
    Public Sub SearchListsTheDaysAppointmentsNarrowedByEachFilter()
        Prepare()
        RunProgram(Sub(main)
                       main.cmdSearch.PerformClick()
                       ' An unfiltered search lists all five of today's appointments, compared
                       ' here by their column 3 values.
                       Assert.Equal({"00001", "00002", "00005", "00003", "00004"}, Column(main, 3))
                       Dim first As String() = main.dgvData.Rows(0).Cells.Cast(Of DataGridViewCell).Select(Function(c) CStr(c.Value)).ToArray()
                       ' A whole first row: the birthday cell is already in era form, and three
                       ' cells are left Nothing.
                       Assert.Equal({"09:00", "内科", "青木 一郎", "00001", "山田 太郎", "ﾔﾏﾀﾞ ﾀﾛｳ", "男", "S45.03.21", "診察", "再診", "連絡済", "血液検査あり",
                                     "taro@patient.example", "01", "01", "02", "03-1111-0001", "090-1111-0001", "朝食抜きで来院", "保険証持参", Nothing, Nothing, Nothing, "0001", "01"}, first)
                       Assert.Equal({"田中 美咲", "女", "R01.06.01", "母親同伴"}, {Column(main, 4)(4), Column(main, 6)(4), Column(main, 7)(4), Column(main, 11)(4)})

                       main.txtTime1.Text = "10:00"
                       main.txtTime2.Text = "11:00"
                       main.cmdSearch.PerformClick()
                       Assert.Equal({"00002", "00005"}, Column(main, 3))
                       ' Times written with 時 and 分 select the same rows as the colon form.
                       main.txtTime1.Text = "10時"
                       main.txtTime2.Text = "11時00分"
                       main.cmdSearch.PerformClick()
                       Assert.Equal({"00002", "00005"}, Column(main, 3))
                       main.txtTime1.Text = ""
                       main.txtTime2.Text = ""
                       ' Index 1 picks each combo's second entry; -1 clears that filter again
                       ' before the next one.
                       main.cmbKa.SelectedIndex = 1
                       main.cmdSearch.PerformClick()
                       Assert.Equal({"00002"}, Column(main, 3))
                       main.cmbKa.SelectedIndex = -1
                       main.cmbDoctor.SelectedIndex = 1
                       main.cmdSearch.PerformClick()
                       Assert.Equal({"00002", "00003"}, Column(main, 3))
                       Assert.Equal({"井上 恵子", "井上 恵子"}, Column(main, 2))
                       main.cmbDoctor.SelectedIndex = -1
                       main.cmbNaiyo.SelectedIndex = 2
                       main.cmdSearch.PerformClick()
                       Assert.Equal({"00003", "00004"}, Column(main, 3))
                       main.cmbNaiyo.SelectedIndex = -1
                       ' The comment filter matches part of the text.
                       main.txtComment.Text = "同伴"
                       main.cmdSearch.PerformClick()
                       Assert.Equal({"00004"}, Column(main, 3))
                       main.txtComment.Text = ""
                       ' The next day has a single appointment.
                       main.txtYDay.Value = Date.Today.AddDays(1)
                       main.cmdSearch.PerformClick()
                       Assert.Equal({"09:30"}, Column(main, 0))
                   End Sub)
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub SearchRefusesOneSidedOrMalformedTimes()
        Prepare()
        RunProgram(Sub(main)
                       main.cmdSearch.PerformClick()
                       main.txtTime1.Text = "10:00"
                       main.cmdSearch.PerformClick()
                       main.txtTime2.Text = "25:99"
                       main.cmdSearch.PerformClick()
                       ' Both refused searches keep the five rows of the first search.
                       Assert.Equal(5, main.dgvData.Rows.Count)
                   End Sub)
        ' A start without an end, then an impossible time, each produce their own time error.
        Assert.Equal({"時間指定エラー:予約時間の指定が誤りです。開始と終了の両方を指定して下さい。", "時間指定エラー:予約時間の指定が誤りです。時間の形式が違います。"}, Messages)
    End Sub

    <Fact>
    Public Sub BirthdaysConvertToTheJapaneseEraAtEachBoundary()
        ' Pairs sit on both sides of each era start: the day before gives the old era's last year,
        ' and the start day gives year 01 of the new one.
        Dim cases As String(,) = {{"18680908", "M01.09.08"}, {"19120729", "M45.07.29"}, {"19120730", "T01.07.30"}, {"19261224", "T15.12.24"},
                                  {"19261225", "S01.12.25"}, {"19890107", "S64.01.07"}, {"19890108", "H01.01.08"}, {"20190430", "H31.04.30"},
                                  {"20190501", "R01.05.01"}, {"20261216", "R08.12.16"}}
        For i As Integer = 0 To cases.GetLength(0) - 1
            Assert.Equal(cases(i, 1), Convert_ORCADate_Wareki2(cases(i, 0)))
        Next
    End Sub
End Class
