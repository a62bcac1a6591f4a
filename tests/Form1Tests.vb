Imports System.Windows.Forms
Imports Xunit

''' <summary>
''' The jobs of ../shared/JOBS.md, run through Form1 as the program shows it, with the withholding
''' library's stand-in from stubs/wh32 found on LD_LIBRARY_PATH.
''' </summary>
Public Class Form1Tests

    Private Shared Function Field(form As vb_wh32.Form1, name As String) As Control
        Return form.Controls(name)
    End Function

    ''' <summary>
    ''' Fills the fields as a user does, clicks Calculate and reads the three results. A typed county is
    ''' sent to the county box as the keyboard sends it, one WM_CHAR (&H102) message a character.
    ''' </summary>
    Private Shared Function Calculate(salary As String, periods As String, status As Integer,
                                      federalAllowances As String, county As Integer,
                                      marylandAllowances As String,
                                      Optional typedCounty As String = "") As String()
        Using form As New vb_wh32.Form1()
            form.Show()
            Field(form, "grosspay").Text = salary
            Field(form, "ppperyear").Text = periods
            CType(Field(form, "federalfilingstatus"), ComboBox).SelectedIndex = status
            Field(form, "federalallowances").Text = federalAllowances
            Dim countyBox = CType(Field(form, "marylandcounty"), ComboBox)
            countyBox.SelectedIndex = county
            For Each key In typedCounty
                countyBox.WindowTarget.OnMessage(Message.Create(countyBox.Handle, &H102, New IntPtr(AscW(key)), IntPtr.Zero))
            Next
            Field(form, "marylandallowances").Text = marylandAllowances
            CType(Field(form, "Button1"), Button).PerformClick()
            Return {Field(form, "federalwithholding").Text, Field(form, "statewithholding").Text,
                    Field(form, "localwithholding").Text}
        End Using
    End Function

    <Fact>
    Public Sub StartFillsTheFilingStatusAndCountyLists()
        Using form As New vb_wh32.Form1()
            form.Show()
            Dim status = CType(Field(form, "federalfilingstatus"), ComboBox)
            Dim county = CType(Field(form, "marylandcounty"), ComboBox)
            Assert.Equal("Married", status.Text)
            Assert.Equal(24, county.Items.Count)
            Assert.Equal("Anne Arundel", CStr(county.SelectedItem).TrimEnd(ChrW(0)))
            Assert.Equal("Worcester", CStr(county.Items(23)).TrimEnd(ChrW(0)))
        End Using
    End Sub

    <Fact>
    Public Sub CalculateShowsOnePayPeriodsWithholding()
        ' 1000 a period, 26 periods, Single, 1 allowance, Montgomery (entry 15), 1 Maryland allowance.
        Assert.Equal({"81.33", "35.98", "25.60"}, Calculate("1000", "26", 0, "1", 15, "1"))
        ' Typing the county's name into the box still chooses a county from the list.
        Assert.Equal({"81.33", "35.98", "25.60"}, Calculate("1000", "26", 0, "1", 1, "1", "Montgomery"))
    End Sub

    <Fact>
    Public Sub CalculateUsesTheMarriedTableAndCountsBlankFieldsAsZero()
        ' Baltimore City is entry 2.
        Assert.Equal({"62.81", "65.10", "43.21"}, Calculate("1500", "24", 1, "2", 2, "0"))
        Assert.Equal({"0.00", "0.00", "0.00"}, Calculate("1500", "", 1, "2", 2, ""))
    End Sub

End Class
