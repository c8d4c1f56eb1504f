<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The program's window, started as the program starts it.
''' </summary>
Public Class AlmanacWindowTests

    Private Shared Function StartWindow() As AuspiciousDayForm
        Dim window As New AuspiciousDayForm()
        window.Show()
        Application.DoEvents()
        Return window
    End Function

    <Fact>
    Public Sub OpensOnTodayWithTheYearsTheDataCovers()
        Using window As AuspiciousDayForm = StartWindow()
            Assert.Equal(CStr(Today.Year), window.YearBox.Text)
            Assert.Equal(CStr(Today.Month), window.MonthBox.Text)
            Assert.Equal(CStr(Today.Day), window.DayBox.Text)
            Assert.Equal(1883, CInt(window.YearBox.Items(0)))
            Assert.Equal(2060, CInt(window.YearBox.Items(window.YearBox.Items.Count - 1)))
            Assert.Equal(12, window.MonthBox.Items.Count)
            Assert.Equal(31, window.DayBox.Items.Count)
        End Using
    End Sub
End Class
