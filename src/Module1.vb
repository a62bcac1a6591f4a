' Declares the native data layouts and two entry points of wh32.dll used to compute payroll
' withholding, plus numeric codes and a shared array for callers. WH32_Calc_Local takes a command
' code and one federal, one state and one local structure. A caller fills the input fields of all
' three before the call and reads the amounts and error fields afterwards. WH32_Get_Prompt takes
' an identifier structure and a string. Every structure uses sequential layout with 4-byte
' packing, so field order and types here must match the native side exactly.
Imports System.Runtime.InteropServices

''' <summary>
''' With a packing of 4, no field is aligned past a 4-byte boundary. Here all nine fields are
''' Integers, so they sit at offsets 0, 4 and so on up to 32, and the structure is 36 bytes.
''' </summary>
<StructLayout(LayoutKind.Sequential, Pack:=4)> _
Structure WITHHOLDING_TAXBODY_ID
    Dim struct_size As Integer
    Dim error_return As Integer
    Dim state As Integer
    Dim muni_type As Integer
    Dim prompt_number As Integer
    Dim desired_entry As Integer
    Dim number_of_entries As Integer
    Dim muni_number As Integer
    Dim calc_number As Integer
End Structure

''' <summary>
''' The three Integers take 12 bytes. Nested inside the other structures, this occupies 12
''' consecutive bytes with no padding.
''' </summary>
<StructLayout(LayoutKind.Sequential, Pack:=4)> _
Structure MDATE
    Dim month As Integer
    Dim day As Integer
    Dim year As Integer
End Structure

''' <summary>
''' With Pack 4, Doubles are not padded to 8-byte offsets. struct_size through federal_exemptions
''' fill bytes 0 to 15, federal_table_date takes 16 to 27, federal_table sits at 28 and
''' federal_period at 32. That puts federal_taxable_pay at 36 rather than 40. Inserting, removing or
''' retyping any field shifts every later offset.
''' </summary>
<StructLayout(LayoutKind.Sequential, Pack:=4)> _
Structure FEDERAL_WITHHOLDING_STRUC
    Dim struct_size As Integer
    Dim dummy As Integer
    Dim federal_error As Integer
    Dim federal_exemptions As Integer
    Dim federal_table_date As MDATE
    Dim federal_table As Integer
    Dim federal_period As Integer
    Dim federal_taxable_pay As Double
    Dim federal_additional_withholding As Double
    Dim table_used As MDATE
    Dim federal_withhold_amount As Double
    Dim fica_error As Integer
    Dim fica_exempt As Integer
    Dim federal_ficamedicare_pay As Integer
    Dim previous_fica_wages_this_year As Double
    Dim fica_withhold_amount As Double
    Dim medicare_error As Integer
    Dim medicare_exempt As Integer
    Dim previous_medicare_wages_this_year As Double
    Dim medicare_withhold_amount As Double
    Dim supplemental_wages As Double
    Dim ytd_supplemental_amount As Double
    Dim supplemental_calc_type As Integer
    Dim supplemental_tax_type As Integer
    Dim supplemental_withholding As Double
End Structure

''' <summary>
''' The leading fields match FEDERAL_WITHHOLDING_STRUC, but federal_taxable_pay is an Integer at 36
''' and five Integer debug fields follow it. As a result, federal_additional_withholding starts at
''' 60 instead of 44. WH32_Calc_Local as declared accepts only FEDERAL_WITHHOLDING_STRUC, so this
''' layout cannot be passed to it.
''' </summary>
<StructLayout(LayoutKind.Sequential, Pack:=4)> _
Structure FEDERAL_WITHHOLDING_STRUCx
    Dim struct_size As Integer
    Dim dummy As Integer
    Dim federal_error As Integer
    Dim federal_exemptions As Integer
    Dim federal_table_date As MDATE
    Dim federal_table As Integer
    Dim federal_period As Integer
    Dim federal_taxable_pay As Integer
    Dim debugx As Integer
    Dim debug96 As Integer
    Dim debug97 As Integer
    Dim debug98 As Integer
    Dim debug99 As Integer
    Dim federal_additional_withholding As Double
    Dim table_used As MDATE
    Dim federal_withhold_amount As Double
    Dim fica_error As Integer
    Dim fica_exempt As Integer
    Dim federal_ficamedicare_pay As Integer
    Dim previous_fica_wages_this_year As Double
    Dim fica_withhold_amount As Double
    Dim medicare_error As Integer
    Dim medicare_exempt As Integer
    Dim previous_medicare_wages_this_year As Double
    Dim medicare_withhold_amount As Double
    Dim supplemental_wages As Double
    Dim ytd_supplemental_amount As Double
    Dim supplemental_calc_type As Integer
    Dim supplemental_tax_type As Integer
    Dim supplemental_withholding As Double
End Structure

''' <summary>
''' The common fields end with state_withhold_amount at byte 52, and the state-named fields start at
''' 60. All of these are part of the fixed layout, so none may be removed or reordered even if a
''' caller never sets them.
''' </summary>
<StructLayout(LayoutKind.Sequential, Pack:=4)> _
Structure STATE_WITHHOLDING_STRUC
    Dim struct_size As Integer
    Dim state_error As Integer
    Dim state_number As Integer
    Dim state_allowances As Integer
    Dim state_table As Integer
    Dim state_period As Integer
    Dim state_taxable_pay As Double
    Dim state_additional_withholding As Double
    Dim table_used As MDATE
    Dim state_withhold_amount As Double

    Dim arizona_withhold_percentage As Double

    Dim california_estimated_deductions As Integer

    Dim michigan_special_exemptions As Integer

    Dim connecticut_filing_status As Integer
    Dim connecticut_reductional_amount As Double

    Dim georgia_dependents As Integer
    Dim louisiana_dependents As Integer
    Dim massachusetts_headofhousehold As Integer
    Dim massachusetts_blind As Integer
    Dim massachusetts_spouse_blind As Integer
    Dim massachusetts_student As Integer
    Dim newjersey_table As Integer
    Dim alabama_dependents As Integer
    Dim mississippi_exemption_amount As Integer
    Dim special_field_1 As Integer
    Dim illinois_additional_allowances As Integer
    Dim indiana_dependents As Integer
    Dim supplemental_wages As Double
    Dim ytd_supplemental_amount As Double
    Dim supplemental_calc_type As Integer
    Dim supplemental_tax_type As Integer
    Dim supplemental_withholding As Double

End Structure

''' <summary>
''' Like the federal and state structures, this one ends with the same five supplemental fields. Its
''' error_return, withhold_amount and residence_withhold_amount fields are read after the call.
''' </summary>
<StructLayout(LayoutKind.Sequential, Pack:=4)> _
Structure LOCAL_WITHHOLDING_STRUC
    Dim struct_size As Integer
    Dim error_return As Integer
    Dim number As Integer
    Dim allowances As Integer
    Dim table As Integer
    Dim period As Integer
    Dim taxable_pay As Double
    Dim additional_withholding As Double
    Dim table_used As MDATE
    Dim withhold_amount As Double
    Dim resident As Integer
    Dim percent_amount As Double
    Dim maximum As Double
    Dim year_to_date_withholding As Double
    Dim number_of_exemptions As Integer
    Dim exemption_amount As Double
    Dim fixed_allowance_amount As Double
    Dim annual_opt As Double
    Dim residence_number As Integer
    Dim residence_withhold_amount As Double
    Dim muni_type As Integer
    Dim supplemental_wages As Double
    Dim ytd_supplemental_amount As Double
    Dim supplemental_calc_type As Integer
    Dim supplemental_tax_type As Integer
    Dim supplemental_withholding As Double
End Structure

Module Module1

    ''' <summary>
    ''' Passing the structure ByRef hands the native code a pointer. Because the structure holds
    ''' only Integer fields, values the callee writes into it are visible to the caller after
    ''' return. A Declare with no Ansi or Unicode modifier marshals ss as an ANSI string.
    ''' </summary>
    Declare Function WH32_Get_Prompt Lib "wh32.dll" (ByRef id As WITHHOLDING_TAXBODY_ID, ByVal ss As String) As Integer
    ''' <summary>
    ''' The command is passed by value. The three structures are passed by reference in the order
    ''' federal, state, local. The Integer result comes back separately from the error fields inside
    ''' each structure.
    ''' </summary>
    Declare Function WH32_Calc_Local Lib "wh32.dll" (ByVal command As Integer, ByRef wh As FEDERAL_WITHHOLDING_STRUC, ByRef stwh As STATE_WITHHOLDING_STRUC, ByRef ctwh As LOCAL_WITHHOLDING_STRUC) As Integer


    ''' <summary>
    ''' These codes are Short, while the state fields in the structures are Integer; a Short widens
    ''' to Integer implicitly without loss, so the codes can be assigned directly. Numbering runs
    ''' from 1 to 59 in alphabetical order, with territories interleaved among the states.
    ''' </summary>
    Public Const WH32_ALABAMA As Short = 1
    Public Const WH32_ALASKA As Short = 2
    Public Const WH32_AMERICANSAMOA As Short = 3
    Public Const WH32_ARIZONA As Short = 4
    Public Const WH32_ARKANSAS As Short = 5
    Public Const WH32_CALIFORNIA As Short = 6
    Public Const WH32_COLORADO As Short = 7
    Public Const WH32_CONNECTICUT As Short = 8
    Public Const WH32_DELAWARE As Short = 9
    Public Const WH32_DISTRICTOFCOLUMBIA As Short = 10
    Public Const WH32_FEDERATEDSTATESOFMICRONESIA As Short = 11
    Public Const WH32_FLORIDA As Short = 12
    Public Const WH32_GEORGIA As Short = 13
    Public Const WH32_GUAM As Short = 14
    Public Const WH32_HAWAII As Short = 15
    Public Const WH32_IDAHO As Short = 16
    Public Const WH32_ILLINOIS As Short = 17
    Public Const WH32_INDIANA As Short = 18
    Public Const WH32_IOWA As Short = 19
    Public Const WH32_KANSAS As Short = 20
    Public Const WH32_KENTUCKY As Short = 21
    Public Const WH32_LOUISIANA As Short = 22
    Public Const WH32_MAINE As Short = 23
    Public Const WH32_MARSHALLISLANDS As Short = 24
    Public Const WH32_MARYLAND As Short = 25
    Public Const WH32_MASSACHUSETTS As Short = 26
    Public Const WH32_MICHIGAN As Short = 27
    Public Const WH32_MINNESOTA As Short = 28
    Public Const WH32_MISSISSIPPI As Short = 29
    Public Const WH32_MISSOURI As Short = 30
    Public Const WH32_MONTANA As Short = 31
    Public Const WH32_NEBRASKA As Short = 32
    Public Const WH32_NEVADA As Short = 33
    Public Const WH32_NEWHAMPSHIRE As Short = 34
    Public Const WH32_NEWJERSEY As Short = 35
    Public Const WH32_NEWMEXICO As Short = 36
    Public Const WH32_NEWYORK As Short = 37
    Public Const WH32_NORTHCAROLINA As Short = 38
    Public Const WH32_NORTHDAKOTA As Short = 39
    Public Const WH32_NORTHERNMARIANAISLANDS As Short = 40
    Public Const WH32_OHIO As Short = 41
    Public Const WH32_OKLAHOMA As Short = 42
    Public Const WH32_OREGON As Short = 43
    Public Const WH32_PALAU As Short = 44
    Public Const WH32_PENNSYLVANIA As Short = 45
    Public Const WH32_PUERTORICO As Short = 46
    Public Const WH32_RHODEISLAND As Short = 47
    Public Const WH32_SOUTHCAROLINA As Short = 48
    Public Const WH32_SOUTHDAKOTA As Short = 49
    Public Const WH32_TENNESSEE As Short = 50
    Public Const WH32_TEXAS As Short = 51
    Public Const WH32_UTAH As Short = 52
    Public Const WH32_VERMONT As Short = 53
    Public Const WH32_VIRGINISLANDS As Short = 54
    Public Const WH32_VIRGINIA As Short = 55
    Public Const WH32_WASHINGTON As Short = 56
    Public Const WH32_WESTVIRGINIA As Short = 57
    Public Const WH32_WISCONSIN As Short = 58
    Public Const WH32_WYOMING As Short = 59


    ''' <summary>
    ''' These are Integer values, the same width as the structures' fields, so they need no
    ''' conversion when assigned.
    ''' </summary>
    Public Const FEDERAL_STATUS_SINGLE As Integer = 0
    Public Const FEDERAL_STATUS_MARRIED As Integer = 1


    ''' <summary>
    ''' An upper bound of 1000 gives 1001 elements, indices 0 through 1000, all zero until assigned.
    ''' As a Public module field, it is a single array shared by the whole program.
    ''' </summary>
    Public county_calc_number(1000) As Integer


End Module
