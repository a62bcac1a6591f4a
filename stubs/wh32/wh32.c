/*
 * Stand-in for the native withholding library wh32.dll that src/Module1.vb declares. It is not
 * that library: it holds only the two functions the program calls, with the 2009 federal
 * percentage method, Maryland's 2009 state withholding and the 2009 rates of Maryland's 24 local
 * jurisdictions. Mono loads it as libwh32.so for Lib "wh32.dll".
 */
#include <math.h>
#include <string.h>

#pragma pack(push, 4)

typedef struct { int month, day, year; } MDATE;

typedef struct {
    int struct_size, error_return, state, muni_type, prompt_number, desired_entry,
        number_of_entries, muni_number, calc_number;
} WITHHOLDING_TAXBODY_ID;

typedef struct {
    int struct_size, dummy, federal_error, federal_exemptions;
    MDATE federal_table_date;
    int federal_table, federal_period;
    double federal_taxable_pay, federal_additional_withholding;
    MDATE table_used;
    double federal_withhold_amount;
    int fica_error, fica_exempt, federal_ficamedicare_pay;
    double previous_fica_wages_this_year, fica_withhold_amount;
    int medicare_error, medicare_exempt;
    double previous_medicare_wages_this_year, medicare_withhold_amount, supplemental_wages,
        ytd_supplemental_amount;
    int supplemental_calc_type, supplemental_tax_type;
    double supplemental_withholding;
} FEDERAL_WITHHOLDING_STRUC;

typedef struct {
    int struct_size, state_error, state_number, state_allowances, state_table, state_period;
    double state_taxable_pay, state_additional_withholding;
    MDATE table_used;
    double state_withhold_amount, arizona_withhold_percentage;
    int california_estimated_deductions, michigan_special_exemptions, connecticut_filing_status;
    double connecticut_reductional_amount;
    int georgia_dependents, louisiana_dependents, massachusetts_headofhousehold,
        massachusetts_blind, massachusetts_spouse_blind, massachusetts_student, newjersey_table,
        alabama_dependents, mississippi_exemption_amount, special_field_1,
        illinois_additional_allowances, indiana_dependents;
    double supplemental_wages, ytd_supplemental_amount;
    int supplemental_calc_type, supplemental_tax_type;
    double supplemental_withholding;
} STATE_WITHHOLDING_STRUC;

typedef struct {
    int struct_size, error_return, number, allowances, table, period;
    double taxable_pay, additional_withholding;
    MDATE table_used;
    double withhold_amount;
    int resident;
    double percent_amount, maximum, year_to_date_withholding;
    int number_of_exemptions;
    double exemption_amount, fixed_allowance_amount, annual_opt;
    int residence_number;
    double residence_withhold_amount;
    int muni_type;
    double supplemental_wages, ytd_supplemental_amount;
    int supplemental_calc_type, supplemental_tax_type;
    double supplemental_withholding;
} LOCAL_WITHHOLDING_STRUC;

#pragma pack(pop)

#define MARYLAND 25
#define PROMPT_SIZE 54 /* the prompt buffer Form1_Load hands in */

/* Maryland's local jurisdictions; calc number = 100 x (position + 1), as in the subdivision codes. */
static const struct { const char *name; double rate; } counties[] = {
    {"Allegany", .0305}, {"Anne Arundel", .0256}, {"Baltimore City", .0305},
    {"Baltimore County", .0283}, {"Calvert", .0280}, {"Caroline", .0263}, {"Carroll", .0305},
    {"Cecil", .0280}, {"Charles", .0290}, {"Dorchester", .0262}, {"Frederick", .0296},
    {"Garrett", .0265}, {"Harford", .0306}, {"Howard", .0320}, {"Kent", .0285},
    {"Montgomery", .0320}, {"Prince George's", .0320}, {"Queen Anne's", .0285},
    {"St. Mary's", .0300}, {"Somerset", .0315}, {"Talbot", .0225}, {"Washington", .0280},
    {"Wicomico", .0310}, {"Worcester", .0125}};
#define COUNTIES ((int)(sizeof counties / sizeof counties[0]))

int WH32_Get_Prompt(WITHHOLDING_TAXBODY_ID *id, char *ss)
{
    if (id->state != MARYLAND || id->muni_type != 0) {
        id->error_return = 1;
        return 1;
    }
    id->number_of_entries = COUNTIES;
    if (id->desired_entry < 0 || id->desired_entry >= COUNTIES) {
        id->error_return = 2;
        return 2;
    }
    strncpy(ss, counties[id->desired_entry].name, PROMPT_SIZE - 1);
    ss[PROMPT_SIZE - 1] = '\0';
    id->calc_number = (id->desired_entry + 1) * 100;
    id->error_return = 0;
    return 0;
}

/* Annual tax from a bracket table: over[i] is where bracket i starts, base[i] its tax there. */
static double bracket_tax(double income, const double *over, const double *base,
                          const double *rate, int n)
{
    int i = n - 1;
    while (i > 0 && income <= over[i])
        i--;
    return income <= over[0] ? 0 : base[i] + rate[i] * (income - over[i]);
}

static double federal_annual_tax(int married, double income)
{
    static const double rate[] = {.10, .15, .25, .28, .33, .35};
    static const double s_over[] = {7180, 10400, 36200, 78700, 164700, 356800};
    static const double s_base[] = {0, 322, 4192, 14817, 38897, 102290};
    static const double m_over[] = {15750, 24450, 75650, 140200, 202000, 355900};
    static const double m_base[] = {0, 870, 8550, 24687.50, 41991.50, 92778.50};
    return married ? bracket_tax(income, m_over, m_base, rate, 6)
                   : bracket_tax(income, s_over, s_base, rate, 6);
}

/* Maryland net taxable: wages less the standard deduction and $3,200 an allowance. */
static double maryland_net_taxable(double wages, int allowances)
{
    double deduction = fmin(fmax(wages * .15, 1500), 2000);
    return fmax(wages - deduction - 3200.0 * allowances, 0);
}

static double maryland_annual_tax(double net)
{
    static const double over[] = {0, 1000, 2000, 3000, 150000, 300000, 500000, 1000000};
    static const double base[] = {0, 20, 50, 90, 7072.50, 14572.50, 25072.50, 52572.50};
    static const double rate[] = {.02, .03, .04, .0475, .05, .0525, .055, .0625};
    return bracket_tax(net, over, base, rate, 8);
}

static double per_period(double annual, int periods)
{
    return round(annual / periods * 100) / 100;
}

int WH32_Calc_Local(int command, FEDERAL_WITHHOLDING_STRUC *federal,
                    STATE_WITHHOLDING_STRUC *state, LOCAL_WITHHOLDING_STRUC *local)
{
    int fp = federal->federal_period, sp = state->state_period, lp = local->period, result = 0;
    int county = local->number / 100 - 1;

    federal->federal_withhold_amount = state->state_withhold_amount = local->withhold_amount = 0;
    federal->federal_error = state->state_error = local->error_return = 0;
    if (command != 1)
        return federal->federal_error = state->state_error = local->error_return = 1;

    if (fp < 1) {
        federal->federal_error = result = 1;
    } else {
        double income = federal->federal_taxable_pay * fp - 3650.0 * federal->federal_exemptions;
        federal->federal_withhold_amount =
            per_period(federal_annual_tax(federal->federal_table == 1, income), fp) +
            federal->federal_additional_withholding;
    }

    if (sp < 1 || state->state_number != MARYLAND) {
        state->state_error = result = 1;
    } else {
        double net = maryland_net_taxable(state->state_taxable_pay * sp, state->state_allowances);
        state->state_withhold_amount =
            per_period(maryland_annual_tax(net), sp) + state->state_additional_withholding;
    }

    if (lp < 1 || local->number % 100 != 0 || county < 0 || county >= COUNTIES) {
        local->error_return = result = 1;
    } else {
        double net = maryland_net_taxable(local->taxable_pay * lp, local->allowances);
        local->withhold_amount =
            per_period(counties[county].rate * net, lp) + local->additional_withholding;
    }
    return result;
}
