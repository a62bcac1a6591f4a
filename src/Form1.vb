''' <summary>
''' A payroll withholding form for Maryland. At load it asks the WH32 prompt routine for the
''' Maryland county list, fills the county box and stores each county's calc number in
''' county_calc_number at the same index. On the button click it fills the federal, state and local
''' structures from the text boxes and makes one WH32_Calc_Local call. It then shows the three
''' withholding amounts. The click handler relies on the index mapping built at load.
''' </summary>
Public Class Form1

    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim entry As Integer
        Dim id As WITHHOLDING_TAXBODY_ID
        Dim query_text As String
        Dim number_of_entries As Integer

        federalfilingstatus.Items.Add("Single")
        federalfilingstatus.Items.Add("Married")
        ' Index 1 is "Married", so married is the default filing status.
        federalfilingstatus.SelectedIndex = 1

        ' The space-filled string serves as the buffer WH32_Get_Prompt writes the prompt text
        ' into.
        query_text = "                                                      "
        id.state = WH32_MARYLAND
        id.muni_type = 0
        id.desired_entry = 0
        ' This first call, with entry 0, is used to learn number_of_entries before the loop.
        WH32_Get_Prompt(id, query_text)
        number_of_entries = id.number_of_entries
        ' Each county's text and calc number are stored at the same index, so a county box index
        ' maps straight into county_calc_number. With zero entries the loop does not run.
        For entry = 0 To number_of_entries - 1
            id.desired_entry = entry
            WH32_Get_Prompt(id, query_text)
            marylandcounty.Items.Add(query_text)
            county_calc_number(entry) = id.calc_number
        Next entry

        ' Selecting the second county needs at least two entries in the list.
        marylandcounty.SelectedIndex = 1

    End Sub

    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim local As LOCAL_WITHHOLDING_STRUC
        Dim state As STATE_WITHHOLDING_STRUC
        Dim federal As FEDERAL_WITHHOLDING_STRUC

        ' Every field is zeroed first so the inputs the calculation does not use hold defined
        ' values.
        federal.federal_exemptions = 0
        federal.federal_additional_withholding = 0
        federal.federal_ficamedicare_pay = 0
        federal.federal_period = 0
        federal.federal_table = 0
        federal.federal_taxable_pay = 0
        federal.fica_exempt = 0
        federal.medicare_exempt = 0
        federal.previous_fica_wages_this_year = 0
        federal.previous_medicare_wages_this_year = 0
        ' struct_size is given the structure's size as measured by Len.
        federal.struct_size = Len(federal)
        federal.supplemental_calc_type = 0
        federal.supplemental_tax_type = 0
        federal.supplemental_wages = 0
        federal.ytd_supplemental_amount = 0
        ' The federal table date is fixed rather than taken from the form.
        federal.federal_table_date.year = 2009
        federal.federal_table_date.month = 10
        federal.federal_table_date.day = 1

        state.alabama_dependents = 0
        state.arizona_withhold_percentage = 0
        state.california_estimated_deductions = 0
        state.connecticut_filing_status = 0
        state.connecticut_reductional_amount = 0
        state.georgia_dependents = 0
        state.illinois_additional_allowances = 0
        state.indiana_dependents = 0
        state.louisiana_dependents = 0
        state.massachusetts_blind = 0
        state.massachusetts_headofhousehold = 0
        state.massachusetts_spouse_blind = 0
        state.massachusetts_student = 0
        state.michigan_special_exemptions = 0
        state.mississippi_exemption_amount = 0
        state.newjersey_table = 0
        state.special_field_1 = 0
        state.state_additional_withholding = 0
        state.state_allowances = 0
        state.state_number = 0
        state.state_period = 0
        state.state_table = 0
        state.state_taxable_pay = 0
        state.struct_size = Len(state)
        state.supplemental_calc_type = 0
        state.supplemental_tax_type = 0
        state.supplemental_wages = 0
        state.ytd_supplemental_amount = 0

        local.additional_withholding = 0
        local.allowances = 0
        local.exemption_amount = 0
        local.number = 0
        local.number_of_exemptions = 0
        local.period = 0
        local.residence_number = 0
        local.resident = 0
        local.struct_size = Len(local)
        local.supplemental_calc_type = 0
        local.supplemental_tax_type = 0
        local.supplemental_wages = 0
        local.table = 0
        local.taxable_pay = 0
        local.year_to_date_withholding = 0
        local.ytd_supplemental_amount = 0

        ' Any text other than "Single" selects the married table.
        If federalfilingstatus.Text = "Single" Then

            federal.federal_table = FEDERAL_STATUS_SINGLE
        Else

            federal.federal_table = FEDERAL_STATUS_MARRIED
        End If

        ' Val reads the leading number and gives 0 for non-numeric text. CInt then rounds to an
        ' even integer, so "26.5" becomes 26.
        federal.federal_period = CInt(Val(ppperyear.Text))
        federal.federal_taxable_pay = Val(grosspay.Text)
        federal.federal_exemptions = CInt(Val(federalallowances.Text))

        state.state_taxable_pay = Val(grosspay.Text)
        state.state_number = WH32_MARYLAND
        state.state_period = CInt(Val(ppperyear.Text))
        state.state_allowances = CInt(Val(marylandallowances.Text))

        ' The local calculation reuses the state period and taxable pay.
        local.period = state.state_period
        local.taxable_pay = state.state_taxable_pay
        local.muni_type = 0
        ' The county's SelectedIndex picks the calc number that Form1_Load stored for that county.
        local.number = county_calc_number(marylandcounty.SelectedIndex)
        local.allowances = CInt(Val(marylandallowances.Text))
        ' One call computes all three levels, and the results are read back from the same
        ' structures.
        WH32_Calc_Local(1, federal, state, local)

        ' FormatNumber shows two decimals, so 123.456 displays as 123.46.
        federalwithholding.Text = FormatNumber(federal.federal_withhold_amount, 2)
        statewithholding.Text = FormatNumber(state.state_withhold_amount, 2)
        localwithholding.Text = FormatNumber(local.withhold_amount, 2)
    End Sub
End Class
