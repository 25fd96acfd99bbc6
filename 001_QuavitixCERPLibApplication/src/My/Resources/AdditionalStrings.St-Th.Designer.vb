Namespace My.Resources

    Partial Public Class AdditionalStrings

        Public Shared ReadOnly Property StatisticSalesRevenue_description() As String
            Get
                Return ResourceManager.GetString("StatisticSalesRevenue_description", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property StatisticSalesRevenue_name() As String
            Get
                Return ResourceManager.GetString("StatisticSalesRevenue_name", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property StatisticSalesRevenueInvoices_description() As String
            Get
                Return ResourceManager.GetString("StatisticSalesRevenueInvoices_description", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property StatisticSalesRevenueInvoices_name() As String
            Get
                Return ResourceManager.GetString("StatisticSalesRevenueInvoices_name", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property StatisticSalesWorkActivityBranchesPL_description() As String
            Get
                Return ResourceManager.GetString("StatisticSalesWorkActivityBranchesPL_description", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property StatisticSalesWorkActivityBranchesPL_name() As String
            Get
                Return ResourceManager.GetString("StatisticSalesWorkActivityBranchesPL_name", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property StatisticStaffAwaytimesOverview_description() As String
            Get
                Return ResourceManager.GetString("StatisticStaffAwaytimesOverview_description", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property StatisticStaffAwaytimesOverview_name() As String
            Get
                Return ResourceManager.GetString("StatisticStaffAwaytimesOverview_name", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property StatisticStaffHolidayAndWorkaccount_description() As String
            Get
                Return ResourceManager.GetString("StatisticStaffHolidayAndWorkaccount_description", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property StatisticStaffHolidayAndWorkaccount_name() As String
            Get
                Return ResourceManager.GetString("StatisticStaffHolidayAndWorkaccount_name", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property StatisticStaffPolls_description() As String
            Get
                Return ResourceManager.GetString("StatisticStaffPolls_description", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property StatisticStaffPolls_invalid_votes_do_not_count() As String
            Get
                Return ResourceManager.GetString("StatisticStaffPolls_invalid_votes_do_not_count", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property StatisticStaffPolls_name() As String
            Get
                Return ResourceManager.GetString("StatisticStaffPolls_name", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property StatisticStaffPolls_statistic_based_on_individuals() As String
            Get
                Return ResourceManager.GetString("StatisticStaffPolls_statistic_based_on_individuals", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property StatisticTravelDuration_description() As String
            Get
                Return ResourceManager.GetString("StatisticTravelDuration_description", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property StatisticTravelDuration_name() As String
            Get
                Return ResourceManager.GetString("StatisticTravelDuration_name", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property StatisticTravelFrequency_count_travels() As String
            Get
                Return ResourceManager.GetString("StatisticTravelFrequency_count_travels", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property StatisticTravelFrequency_description() As String
            Get
                Return ResourceManager.GetString("StatisticTravelFrequency_description", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property StatisticTravelFrequency_name() As String
            Get
                Return ResourceManager.GetString("StatisticTravelFrequency_name", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property status() As String
            Get
                Return ResourceManager.GetString("status", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property status_at_end_of_previous_month() As String
            Get
                Return ResourceManager.GetString("status_at_end_of_previous_month", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property status_code() As String
            Get
                Return ResourceManager.GetString("status_code", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property status_disqualified() As String
            Get
                Return ResourceManager.GetString("status_disqualified", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property status_double_day_change() As String
            Get
                Return ResourceManager.GetString("status_double_day_change", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property status_import() As String
            Get
                Return ResourceManager.GetString("status_import", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property status_in_work() As String
            Get
                Return ResourceManager.GetString("status_in_work", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property status_inactive() As String
            Get
                Return ResourceManager.GetString("status_inactive", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property status_no_warnings_found() As String
            Get
                Return ResourceManager.GetString("status_no_warnings_found", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property status_own_comapny() As String
            Get
                Return ResourceManager.GetString("status_own_comapny", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property status_own_company() As String
            Get
                Return ResourceManager.GetString("status_own_company", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property status_running() As String
            Get
                Return ResourceManager.GetString("status_running", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property status_too_much_breaktime() As String
            Get
                Return ResourceManager.GetString("status_too_much_breaktime", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property status_too_much_worktime() As String
            Get
                Return ResourceManager.GetString("status_too_much_worktime", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property statutory_vacation_for_p_days_will_not_be_meet() As String
            Get
                Return ResourceManager.GetString("statutory_vacation_for_p_days_will_not_be_meet", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property stauts_code() As String
            Get
                Return ResourceManager.GetString("stauts_code", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property stay_per_employee() As String
            Get
                Return ResourceManager.GetString("stay_per_employee", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property stay_permit_expires() As String
            Get
                Return ResourceManager.GetString("stay_permit_expires", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property stays() As String
            Get
                Return ResourceManager.GetString("stays", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property step_1() As String
            Get
                Return ResourceManager.GetString("step_1", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property step_1_backup_source() As String
            Get
                Return ResourceManager.GetString("step_1_backup_source", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property step_1_backup_target() As String
            Get
                Return ResourceManager.GetString("step_1_backup_target", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property step_1_update_options() As String
            Get
                Return ResourceManager.GetString("step_1_update_options", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property step_2() As String
            Get
                Return ResourceManager.GetString("step_2", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property step_2_backup() As String
            Get
                Return ResourceManager.GetString("step_2_backup", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property step_2_backup_the_database() As String
            Get
                Return ResourceManager.GetString("step_2_backup_the_database", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property step_2_recovery() As String
            Get
                Return ResourceManager.GetString("step_2_recovery", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property step_3() As String
            Get
                Return ResourceManager.GetString("step_3", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property step_3_complete() As String
            Get
                Return ResourceManager.GetString("step_3_complete", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property step_3_updating_the_scheme() As String
            Get
                Return ResourceManager.GetString("step_3_updating_the_scheme", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property step_three_start_settlement() As String
            Get
                Return ResourceManager.GetString("step_three_start_settlement", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property step_two_options() As String
            Get
                Return ResourceManager.GetString("step_two_options", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property stock() As String
            Get
                Return ResourceManager.GetString("stock", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property stock_adjustment() As String
            Get
                Return ResourceManager.GetString("stock_adjustment", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property stock_count() As String
            Get
                Return ResourceManager.GetString("stock_count", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property stock_items() As String
            Get
                Return ResourceManager.GetString("stock_items", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property stock_location() As String
            Get
                Return ResourceManager.GetString("stock_location", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property stock_location_name() As String
            Get
                Return ResourceManager.GetString("stock_location_name", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property stock_posting() As String
            Get
                Return ResourceManager.GetString("stock_posting", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property stock_receipt_date() As String
            Get
                Return ResourceManager.GetString("stock_receipt_date", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property stock_receipt_number() As String
            Get
                Return ResourceManager.GetString("stock_receipt_number", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property stock_transfer() As String
            Get
                Return ResourceManager.GetString("stock_transfer", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property stock_value() As String
            Get
                Return ResourceManager.GetString("stock_value", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property storage() As String
            Get
                Return ResourceManager.GetString("storage", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property storage_count() As String
            Get
                Return ResourceManager.GetString("storage_count", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property storage_location() As String
            Get
                Return ResourceManager.GetString("storage_location", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property stored() As String
            Get
                Return ResourceManager.GetString("stored", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property stored_since() As String
            Get
                Return ResourceManager.GetString("stored_since", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property street() As String
            Get
                Return ResourceManager.GetString("street", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property street_2() As String
            Get
                Return ResourceManager.GetString("street_2", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property street_business() As String
            Get
                Return ResourceManager.GetString("street_business", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property street_private() As String
            Get
                Return ResourceManager.GetString("street_private", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property sub_job() As String
            Get
                Return ResourceManager.GetString("sub_job", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property sub_total() As String
            Get
                Return ResourceManager.GetString("sub_total", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property subcategory() As String
            Get
                Return ResourceManager.GetString("subcategory", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property subcontractors_early() As String
            Get
                Return ResourceManager.GetString("subcontractors_early", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property subcontractors_early_short() As String
            Get
                Return ResourceManager.GetString("subcontractors_early_short", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property subcontractors_employee() As String
            Get
                Return ResourceManager.GetString("subcontractors_employee", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property subcontractors_employee_external() As String
            Get
                Return ResourceManager.GetString("subcontractors_employee_external", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property subcontractors_employee_internal() As String
            Get
                Return ResourceManager.GetString("subcontractors_employee_internal", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property subcontractors_late() As String
            Get
                Return ResourceManager.GetString("subcontractors_late", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property subcontractors_late_short() As String
            Get
                Return ResourceManager.GetString("subcontractors_late_short", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property subcontractors_night() As String
            Get
                Return ResourceManager.GetString("subcontractors_night", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property subcontractors_night_short() As String
            Get
                Return ResourceManager.GetString("subcontractors_night_short", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property subcontractors_personnel_external() As String
            Get
                Return ResourceManager.GetString("subcontractors_personnel_external", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property subcontractors_personnel_internal() As String
            Get
                Return ResourceManager.GetString("subcontractors_personnel_internal", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property subcontractors_sum() As String
            Get
                Return ResourceManager.GetString("subcontractors_sum", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property subject() As String
            Get
                Return ResourceManager.GetString("subject", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property subject_doublepoint() As String
            Get
                Return ResourceManager.GetString("subject_doublepoint", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property subject_line() As String
            Get
                Return ResourceManager.GetString("subject_line", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property subject2() As String
            Get
                Return ResourceManager.GetString("subject2", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property subtotal() As String
            Get
                Return ResourceManager.GetString("subtotal", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property successful() As String
            Get
                Return ResourceManager.GetString("successful", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property sum() As String
            Get
                Return ResourceManager.GetString("sum", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property sum_brutto() As String
            Get
                Return ResourceManager.GetString("sum_brutto", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property sum_calendar_weeks() As String
            Get
                Return ResourceManager.GetString("sum_calendar_weeks", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property sum_checked() As String
            Get
                Return ResourceManager.GetString("sum_checked", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property sum_checked_notok() As String
            Get
                Return ResourceManager.GetString("sum_checked_notok", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property sum_checked_ok() As String
            Get
                Return ResourceManager.GetString("sum_checked_ok", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property sum_from() As String
            Get
                Return ResourceManager.GetString("sum_from", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property sum_from_positions() As String
            Get
                Return ResourceManager.GetString("sum_from_positions", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property sum_gross() As String
            Get
                Return ResourceManager.GetString("sum_gross", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property sum_manual() As String
            Get
                Return ResourceManager.GetString("sum_manual", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property sum_net() As String
            Get
                Return ResourceManager.GetString("sum_net", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property sum_of_statistics_not_okay_entries_not_matching_not_okay_entry() As String
            Get
                Return ResourceManager.GetString("sum_of_statistics_not_okay_entries_not_matching_not_okay_entry", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property sum_price() As String
            Get
                Return ResourceManager.GetString("sum_price", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property sum_total() As String
            Get
                Return ResourceManager.GetString("sum_total", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property sum_value_foreign_currency() As String
            Get
                Return ResourceManager.GetString("sum_value_foreign_currency", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property sum_work_account_tooltip_text() As String
            Get
                Return ResourceManager.GetString("sum_work_account_tooltip_text", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property sum_work_account_utilization_not_computable() As String
            Get
                Return ResourceManager.GetString("sum_work_account_utilization_not_computable", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property summary() As String
            Get
                Return ResourceManager.GetString("summary", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property sums() As String
            Get
                Return ResourceManager.GetString("sums", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property sunday() As String
            Get
                Return ResourceManager.GetString("sunday", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property sunday_bonus() As String
            Get
                Return ResourceManager.GetString("sunday_bonus", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property sunday_bonus_rates_over_fifty_cannot_be_exported() As String
            Get
                Return ResourceManager.GetString("sunday_bonus_rates_over_fifty_cannot_be_exported", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property sunday_short() As String
            Get
                Return ResourceManager.GetString("sunday_short", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property sunday_shortcut() As String
            Get
                Return ResourceManager.GetString("sunday_shortcut", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property sunday_surcharge() As String
            Get
                Return ResourceManager.GetString("sunday_surcharge", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property superior() As String
            Get
                Return ResourceManager.GetString("superior", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property superordinate_upper_case() As String
            Get
                Return ResourceManager.GetString("superordinate_upper_case", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property supplier() As String
            Get
                Return ResourceManager.GetString("supplier", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property supplier_level() As String
            Get
                Return ResourceManager.GetString("supplier_level", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property supposable_sales() As String
            Get
                Return ResourceManager.GetString("supposable_sales", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property suppress_hours_when_zero_holiday() As String
            Get
                Return ResourceManager.GetString("suppress_hours_when_zero_holiday", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property suppress_hours_when_zero_night() As String
            Get
                Return ResourceManager.GetString("suppress_hours_when_zero_night", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property suppress_hours_when_zero_saturday() As String
            Get
                Return ResourceManager.GetString("suppress_hours_when_zero_saturday", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property suppress_hours_when_zero_sunday() As String
            Get
                Return ResourceManager.GetString("suppress_hours_when_zero_sunday", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property surcharge() As String
            Get
                Return ResourceManager.GetString("surcharge", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property surcharge_branch_travel_time() As String
            Get
                Return ResourceManager.GetString("surcharge_branch_travel_time", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property surcharge_branche() As String
            Get
                Return ResourceManager.GetString("surcharge_branche", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property surcharge_deduction() As String
            Get
                Return ResourceManager.GetString("surcharge_deduction", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property surcharge_discount() As String
            Get
                Return ResourceManager.GetString("surcharge_discount", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property surcharge_metal_electro() As String
            Get
                Return ResourceManager.GetString("surcharge_metal_electro", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property surcharge_time_calculation() As String
            Get
                Return ResourceManager.GetString("surcharge_time_calculation", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property surplus() As String
            Get
                Return ResourceManager.GetString("surplus", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property surveys() As String
            Get
                Return ResourceManager.GetString("surveys", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property switch_mandant() As String
            Get
                Return ResourceManager.GetString("switch_mandant", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property switch_to_the_list_of_open_invoices_and_check_which_invoices_may_still_have_to_be_posted() As String
            Get
                Return ResourceManager.GetString("switch_to_the_list_of_open_invoices_and_check_which_invoices_may_still_have_to_be_posted", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property sys_lock_delete() As String
            Get
                Return ResourceManager.GetString("sys_lock_delete", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property system_activities_will_not_be_removed() As String
            Get
                Return ResourceManager.GetString("system_activities_will_not_be_removed", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property system_appointments_will_not_be_removed() As String
            Get
                Return ResourceManager.GetString("system_appointments_will_not_be_removed", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property system_managemant() As String
            Get
                Return ResourceManager.GetString("system_managemant", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property system_user() As String
            Get
                Return ResourceManager.GetString("system_user", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Takeover_Receipt_to_accounting() As String
            Get
                Return ResourceManager.GetString("Takeover_Receipt_to_accounting", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TAPICallStatus_error_message_one() As String
            Get
                Return ResourceManager.GetString("TAPICallStatus_error_message_one", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property target_hours() As String
            Get
                Return ResourceManager.GetString("target_hours", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property target_time() As String
            Get
                Return ResourceManager.GetString("target_time", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property target_time2() As String
            Get
                Return ResourceManager.GetString("target_time2", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property target_value() As String
            Get
                Return ResourceManager.GetString("target_value", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property targeted_wage() As String
            Get
                Return ResourceManager.GetString("targeted_wage", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property task() As String
            Get
                Return ResourceManager.GetString("task", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property tax() As String
            Get
                Return ResourceManager.GetString("tax", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property tax_class() As String
            Get
                Return ResourceManager.GetString("tax_class", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property tax_number() As String
            Get
                Return ResourceManager.GetString("tax_number", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property tax_office() As String
            Get
                Return ResourceManager.GetString("tax_office", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property tax_rate() As String
            Get
                Return ResourceManager.GetString("tax_rate", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property taxi() As String
            Get
                Return ResourceManager.GetString("taxi", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property taxi_rides() As String
            Get
                Return ResourceManager.GetString("taxi_rides", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property taxid() As String
            Get
                Return ResourceManager.GetString("taxid", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property tel_business() As String
            Get
                Return ResourceManager.GetString("tel_business", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property tel_mobile() As String
            Get
                Return ResourceManager.GetString("tel_mobile", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property tel_private() As String
            Get
                Return ResourceManager.GetString("tel_private", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property telephone() As String
            Get
                Return ResourceManager.GetString("telephone", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property telephone_business() As String
            Get
                Return ResourceManager.GetString("telephone_business", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property telephone_main_office() As String
            Get
                Return ResourceManager.GetString("telephone_main_office", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property telephone_number() As String
            Get
                Return ResourceManager.GetString("telephone_number", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property telephone_private() As String
            Get
                Return ResourceManager.GetString("telephone_private", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property temp_filter_not_saved() As String
            Get
                Return ResourceManager.GetString("temp_filter_not_saved", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property template() As String
            Get
                Return ResourceManager.GetString("template", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property template_category() As String
            Get
                Return ResourceManager.GetString("template_category", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property template_could_not_be_found_install_template_package_anew() As String
            Get
                Return ResourceManager.GetString("template_could_not_be_found_install_template_package_anew", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property template_could_not_be_opened_text() As String
            Get
                Return ResourceManager.GetString("template_could_not_be_opened_text", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property template_could_not_be_opened_title() As String
            Get
                Return ResourceManager.GetString("template_could_not_be_opened_title", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property template_file_not_found() As String
            Get
                Return ResourceManager.GetString("template_file_not_found", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property template_file_not_found_Duplicate_1_() As String
            Get
                Return ResourceManager.GetString("template_file_not_found_Duplicate[1]", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property template_name() As String
            Get
                Return ResourceManager.GetString("template_name", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property template_name1() As String
            Get
                Return ResourceManager.GetString("template_name1", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property template_was_not_found() As String
            Get
                Return ResourceManager.GetString("template_was_not_found", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property temporary_files_have_been_cleaned_up() As String
            Get
                Return ResourceManager.GetString("temporary_files_have_been_cleaned_up", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property temporary_help_productive() As String
            Get
                Return ResourceManager.GetString("temporary_help_productive", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property term_of_payment_cash_discount() As String
            Get
                Return ResourceManager.GetString("term_of_payment_cash_discount", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property term_of_payment_net() As String
            Get
                Return ResourceManager.GetString("term_of_payment_net", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property terminated() As String
            Get
                Return ResourceManager.GetString("terminated", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property terminated_to_the() As String
            Get
                Return ResourceManager.GetString("terminated_to_the", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property terminated_today() As String
            Get
                Return ResourceManager.GetString("terminated_today", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property termination_date() As String
            Get
                Return ResourceManager.GetString("termination_date", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property termination_reason() As String
            Get
                Return ResourceManager.GetString("termination_reason", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property terms_of_payment() As String
            Get
                Return ResourceManager.GetString("terms_of_payment", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property test_instruction() As String
            Get
                Return ResourceManager.GetString("test_instruction", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property test_instruction1() As String
            Get
                Return ResourceManager.GetString("test_instruction1", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property test_instruction2() As String
            Get
                Return ResourceManager.GetString("test_instruction2", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property test_key() As String
            Get
                Return ResourceManager.GetString("test_key", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property test_location() As String
            Get
                Return ResourceManager.GetString("test_location", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property test_report() As String
            Get
                Return ResourceManager.GetString("test_report", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property text() As String
            Get
                Return ResourceManager.GetString("text", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property text_block() As String
            Get
                Return ResourceManager.GetString("text_block", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property text_field() As String
            Get
                Return ResourceManager.GetString("text_field", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property text_item() As String
            Get
                Return ResourceManager.GetString("text_item", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property text_item_template() As String
            Get
                Return ResourceManager.GetString("text_item_template", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property text_item_title() As String
            Get
                Return ResourceManager.GetString("text_item_title", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property text_position() As String
            Get
                Return ResourceManager.GetString("text_position", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property text_positions() As String
            Get
                Return ResourceManager.GetString("text_positions", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property text1() As String
            Get
                Return ResourceManager.GetString("text1", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property thank_you_very_much_your_feedback_report_has_been_sent_to_quavitix() As String
            Get
                Return ResourceManager.GetString("thank_you_very_much_your_feedback_report_has_been_sent_to_quavitix", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property the_account_ergy_none_results_therefore_no_document_can_be_created_() As String
            Get
                Return ResourceManager.GetString("the_account_ergy_none_results_therefore_no_document_can_be_created.", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property the_application_license_is_valid() As String
            Get
                Return ResourceManager.GetString("the_application_license_is_valid", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property the_application_license_is_valid_until() As String
            Get
                Return ResourceManager.GetString("the_application_license_is_valid_until", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property the_check_was_canceled() As String
            Get
                Return ResourceManager.GetString("the_check_was_canceled", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property the_check_was_completed() As String
            Get
                Return ResourceManager.GetString("the_check_was_completed", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property the_command_p_is_not_implemented() As String
            Get
                Return ResourceManager.GetString("the_command_p_is_not_implemented", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property the_consistency_check_was_terminated() As String
            Get
                Return ResourceManager.GetString("the_consistency_check_was_terminated", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property the_current_database_is_backed_up() As String
            Get
                Return ResourceManager.GetString("the_current_database_is_backed_up", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property the_current_log_file_is_displayed_in_the_event_log_viewer() As String
            Get
                Return ResourceManager.GetString("the_current_log_file_is_displayed_in_the_event_log_viewer", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property the_database_has_been_backed_up() As String
            Get
                Return ResourceManager.GetString("the_database_has_been_backed_up", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property the_database_is_uploaded_to_quavitix() As String
            Get
                Return ResourceManager.GetString("the_database_is_uploaded_to_quavitix", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property the_desired_month_end_closing_for_the_following_persons_should_not_be_carried_out_because_it_has_either_already_been_carried_out_or_the_previous_months_have_not_yet_been_completed() As String
            Get
                Return ResourceManager.GetString("the_desired_month_end_closing_for_the_following_persons_should_not_be_carried_out_because" &
                        "_it_has_either_already_been_carried_out_or_the_previous_months_have_not_yet_bee" &
                        "n_completed", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property the_file_defined_for_this_shortcut() As String
            Get
                Return ResourceManager.GetString("the_file_defined_for_this_shortcut", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property the_following_table_shows_the_parts_found_in_the_selected_reports_that_have_not_yet_been_marked_as_checked_select_the_parts_that_you_want_to_copy_to_the_test_report() As String
            Get
                Return ResourceManager.GetString("the_following_table_shows_the_parts_found_in_the_selected_reports_that_have_not_yet_been" &
                        "_marked_as_checked_select_the_parts_that_you_want_to_copy_to_the_test_report", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property the_following_table_shows_the_parts_found_in_the_selected_reports_that_still_have_available_quantities_specify_the_required_maximum_quantity_for_each_part_in_this_delivery_note() As String
            Get
                Return ResourceManager.GetString("the_following_table_shows_the_parts_found_in_the_selected_reports_that_still_have_availa" &
                        "ble_quantities_specify_the_required_maximum_quantity_for_each_part_in_this_deli" &
                        "very_note", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property the_hourly_rate_for_the_specified() As String
            Get
                Return ResourceManager.GetString("the_hourly_rate_for_the_specified", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property the_payroll_results_can_now_be_edited() As String
            Get
                Return ResourceManager.GetString("the_payroll_results_can_now_be_edited", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property the_process_was_successfully_completed() As String
            Get
                Return ResourceManager.GetString("the_process_was_successfully_completed", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property the_processing_of_internal_links_is_currently_not_possible() As String
            Get
                Return ResourceManager.GetString("the_processing_of_internal_links_is_currently_not_possible", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property the_program() As String
            Get
                Return ResourceManager.GetString("the_program", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property the_publish_target_can_only_be_set_for_all_instances_in_the_application_settings() As String
            Get
                Return ResourceManager.GetString("the_publish_target_can_only_be_set_for_all_instances_in_the_application_settings", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property the_required_template_file_for_this_activity_is_not_installed() As String
            Get
                Return ResourceManager.GetString("the_required_template_file_for_this_activity_is_not_installed", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property the_saved_database_has_been_compressed() As String
            Get
                Return ResourceManager.GetString("the_saved_database_has_been_compressed", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property the_saved_database_is_compressed() As String
            Get
                Return ResourceManager.GetString("the_saved_database_is_compressed", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property the_settlement_can_now_be_started() As String
            Get
                Return ResourceManager.GetString("the_settlement_can_now_be_started", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property the_specified_grouping_level_is_not_supported_no_results_are_returned() As String
            Get
                Return ResourceManager.GetString("the_specified_grouping_level_is_not_supported_no_results_are_returned", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property the_specified_path_is_not_a_valid_publication_folder_for_dispocalc() As String
            Get
                Return ResourceManager.GetString("the_specified_path_is_not_a_valid_publication_folder_for_dispocalc", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property the_template_file_for_this_document_could_not_be_found() As String
            Get
                Return ResourceManager.GetString("the_template_file_for_this_document_could_not_be_found", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
