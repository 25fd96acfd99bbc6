Namespace My.Resources

    Partial Public Class AdditionalStrings

        Public Shared ReadOnly Property mobile() As String
            Get
                Return ResourceManager.GetString("mobile", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property mobile_business() As String
            Get
                Return ResourceManager.GetString("mobile_business", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property mobile_business_2() As String
            Get
                Return ResourceManager.GetString("mobile_business_2", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property mobile_business_short() As String
            Get
                Return ResourceManager.GetString("mobile_business_short", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property mobile_phone_business() As String
            Get
                Return ResourceManager.GetString("mobile_phone_business", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property mobile_phone_private() As String
            Get
                Return ResourceManager.GetString("mobile_phone_private", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property mobile_phone_shortcut() As String
            Get
                Return ResourceManager.GetString("mobile_phone_shortcut", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property mobile_private() As String
            Get
                Return ResourceManager.GetString("mobile_private", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property mobile_region() As String
            Get
                Return ResourceManager.GetString("mobile_region", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property mobility_room() As String
            Get
                Return ResourceManager.GetString("mobility_room", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property mobthly_balance() As String
            Get
                Return ResourceManager.GetString("mobthly_balance", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property mode() As String
            Get
                Return ResourceManager.GetString("mode", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property model() As String
            Get
                Return ResourceManager.GetString("model", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property modem() As String
            Get
                Return ResourceManager.GetString("modem", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property modern() As String
            Get
                Return ResourceManager.GetString("modern", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property modern_widget_title_themed() As String
            Get
                Return ResourceManager.GetString("modern_widget_title_themed", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property monday_short() As String
            Get
                Return ResourceManager.GetString("monday_short", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property monday_shortcut() As String
            Get
                Return ResourceManager.GetString("monday_shortcut", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property month() As String
            Get
                Return ResourceManager.GetString("month", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property month_actual() As String
            Get
                Return ResourceManager.GetString("month_actual", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property month_target() As String
            Get
                Return ResourceManager.GetString("month_target", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property monthly() As String
            Get
                Return ResourceManager.GetString("monthly", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property monthly_closing_for() As String
            Get
                Return ResourceManager.GetString("monthly_closing_for", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property monthly_overview() As String
            Get
                Return ResourceManager.GetString("monthly_overview", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property monthly_to_last_month() As String
            Get
                Return ResourceManager.GetString("monthly_to_last_month", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property monthly_utilization() As String
            Get
                Return ResourceManager.GetString("monthly_utilization", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property monthly_view() As String
            Get
                Return ResourceManager.GetString("monthly_view", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property more_details_fewer_lines() As String
            Get
                Return ResourceManager.GetString("more_details_fewer_lines", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property more_e_mail() As String
            Get
                Return ResourceManager.GetString("more_e_mail", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property more_information() As String
            Get
                Return ResourceManager.GetString("more_information", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property move_object_to_bin_text() As String
            Get
                Return ResourceManager.GetString("move_object_to_bin_text", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property mr() As String
            Get
                Return ResourceManager.GetString("mr", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property mr_upper_case() As String
            Get
                Return ResourceManager.GetString("mr_upper_case", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property mrs() As String
            Get
                Return ResourceManager.GetString("mrs", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property mrs_upper_case() As String
            Get
                Return ResourceManager.GetString("mrs_upper_case", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property multi_user_license() As String
            Get
                Return ResourceManager.GetString("multi_user_license", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Multiple_elements_in_regarding_to_field() As String
            Get
                Return ResourceManager.GetString("Multiple_elements_in_regarding_to_field", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property multiple_reports_for_this_person() As String
            Get
                Return ResourceManager.GetString("multiple_reports_for_this_person", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property multiplier() As String
            Get
                Return ResourceManager.GetString("multiplier", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property must_enter_invoicenumber_before_saving_this_invoice() As String
            Get
                Return ResourceManager.GetString("must_enter_invoicenumber_before_saving_this_invoice", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property my_active_tasks() As String
            Get
                Return ResourceManager.GetString("my_active_tasks", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property my_next_appointments() As String
            Get
                Return ResourceManager.GetString("my_next_appointments", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property my_personal_dashboards() As String
            Get
                Return ResourceManager.GetString("my_personal_dashboards", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property nace_branch() As String
            Get
                Return ResourceManager.GetString("nace_branch", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property nace_code() As String
            Get
                Return ResourceManager.GetString("nace_code", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property name() As String
            Get
                Return ResourceManager.GetString("name", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property nationality() As String
            Get
                Return ResourceManager.GetString("nationality", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property needed_time_sec_per_item() As String
            Get
                Return ResourceManager.GetString("needed_time_sec_per_item", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property neither_planning_entries_nor_existing_daily_reports_exist_the_service_entry_function_cannot_be_opened() As String
            Get
                Return ResourceManager.GetString("neither_planning_entries_nor_existing_daily_reports_exist_the_service_entry_function_ca" &
                        "nnot_be_opened", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property net_retail_price() As String
            Get
                Return ResourceManager.GetString("net_retail_price", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property net_sum() As String
            Get
                Return ResourceManager.GetString("net_sum", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property network_service_command_line_interpreter() As String
            Get
                Return ResourceManager.GetString("network_service_command_line_interpreter", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property new_activity() As String
            Get
                Return ResourceManager.GetString("new_activity", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property new_applicant() As String
            Get
                Return ResourceManager.GetString("new_applicant", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property new_article_group() As String
            Get
                Return ResourceManager.GetString("new_article_group", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property new_base_contract() As String
            Get
                Return ResourceManager.GetString("new_base_contract", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property new_billing_position() As String
            Get
                Return ResourceManager.GetString("new_billing_position", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property new_bracktes() As String
            Get
                Return ResourceManager.GetString("new_bracktes", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property new_catalog() As String
            Get
                Return ResourceManager.GetString("new_catalog", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property new_contact() As String
            Get
                Return ResourceManager.GetString("new_contact", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property new_contact_company() As String
            Get
                Return ResourceManager.GetString("new_contact_company", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property new_contact_person() As String
            Get
                Return ResourceManager.GetString("new_contact_person", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property new_department() As String
            Get
                Return ResourceManager.GetString("new_department", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property new_distribution_list() As String
            Get
                Return ResourceManager.GetString("new_distribution_list", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property new_dunning_costs() As String
            Get
                Return ResourceManager.GetString("new_dunning_costs", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property new_dunning_fees() As String
            Get
                Return ResourceManager.GetString("new_dunning_fees", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property new_dunning_interest() As String
            Get
                Return ResourceManager.GetString("new_dunning_interest", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property new_dunning_level() As String
            Get
                Return ResourceManager.GetString("new_dunning_level", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property new_email_or_short_message() As String
            Get
                Return ResourceManager.GetString("new_email_or_short_message", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property new_employee_own() As String
            Get
                Return ResourceManager.GetString("new_employee_own", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property new_employee_poll() As String
            Get
                Return ResourceManager.GetString("new_employee_poll", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property new_filter() As String
            Get
                Return ResourceManager.GetString("new_filter", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property new_helpdesk_ticket() As String
            Get
                Return ResourceManager.GetString("new_helpdesk_ticket", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property New_helpdesk_ticket_message() As String
            Get
                Return ResourceManager.GetString("New_helpdesk_ticket_message", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property new_incoming_goods() As String
            Get
                Return ResourceManager.GetString("new_incoming_goods", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property new_instruction_training() As String
            Get
                Return ResourceManager.GetString("new_instruction_training", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property new_invoice() As String
            Get
                Return ResourceManager.GetString("new_invoice", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property new_invoice_receipt() As String
            Get
                Return ResourceManager.GetString("new_invoice_receipt", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property new_job() As String
            Get
                Return ResourceManager.GetString("new_job", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property new_labor_group_below() As String
            Get
                Return ResourceManager.GetString("new_labor_group_below", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property new_labor_personnel_item() As String
            Get
                Return ResourceManager.GetString("new_labor_personnel_item", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property new_labour_group() As String
            Get
                Return ResourceManager.GetString("new_labour_group", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property new_manually_planned_tour() As String
            Get
                Return ResourceManager.GetString("new_manually_planned_tour", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property new_marketing_campaign() As String
            Get
                Return ResourceManager.GetString("new_marketing_campaign", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property new_offer() As String
            Get
                Return ResourceManager.GetString("new_offer", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property new_offer_job_template() As String
            Get
                Return ResourceManager.GetString("new_offer_job_template", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property new_opportunity_request() As String
            Get
                Return ResourceManager.GetString("new_opportunity_request", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property new_part() As String
            Get
                Return ResourceManager.GetString("new_part", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property new_part_payment() As String
            Get
                Return ResourceManager.GetString("new_part_payment", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property new_part2() As String
            Get
                Return ResourceManager.GetString("new_part2", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property new_performance_block() As String
            Get
                Return ResourceManager.GetString("new_performance_block", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property new_person_contact() As String
            Get
                Return ResourceManager.GetString("new_person_contact", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property new_personal_contact_for() As String
            Get
                Return ResourceManager.GetString("new_personal_contact_for", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property new_personal_dashboard() As String
            Get
                Return ResourceManager.GetString("new_personal_dashboard", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property new_price_list() As String
            Get
                Return ResourceManager.GetString("new_price_list", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property new_product_group_below() As String
            Get
                Return ResourceManager.GetString("new_product_group_below", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property new_program() As String
            Get
                Return ResourceManager.GetString("new_program", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property new_report() As String
            Get
                Return ResourceManager.GetString("new_report", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property new_reporting_mails() As String
            Get
                Return ResourceManager.GetString("new_reporting_mails", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property new_resource() As String
            Get
                Return ResourceManager.GetString("new_resource", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property new_revision() As String
            Get
                Return ResourceManager.GetString("new_revision", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property new_row_for_other_job_on_d() As String
            Get
                Return ResourceManager.GetString("new_row_for_other_job_on_d", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property new_service_item() As String
            Get
                Return ResourceManager.GetString("new_service_item", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property new_skills_matrix() As String
            Get
                Return ResourceManager.GetString("new_skills_matrix", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property new_stock() As String
            Get
                Return ResourceManager.GetString("new_stock", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property new_string() As String
            Get
                Return ResourceManager.GetString("new_string", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property new_sub_loan_group() As String
            Get
                Return ResourceManager.GetString("new_sub_loan_group", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property new_sub_product_group() As String
            Get
                Return ResourceManager.GetString("new_sub_product_group", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property new_test_instruction() As String
            Get
                Return ResourceManager.GetString("new_test_instruction", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property new_text_position() As String
            Get
                Return ResourceManager.GetString("new_text_position", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property new_vendor() As String
            Get
                Return ResourceManager.GetString("new_vendor", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property new_wage_performance() As String
            Get
                Return ResourceManager.GetString("new_wage_performance", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property new_work_piece() As String
            Get
                Return ResourceManager.GetString("new_work_piece", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property new_working_material() As String
            Get
                Return ResourceManager.GetString("new_working_material", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property new_working_report() As String
            Get
                Return ResourceManager.GetString("new_working_report", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property new_workplace() As String
            Get
                Return ResourceManager.GetString("new_workplace", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property newer_employed() As String
            Get
                Return ResourceManager.GetString("newer_employed", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property newer_revisions_already_exist() As String
            Get
                Return ResourceManager.GetString("newer_revisions_already_exist", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property next_calibration() As String
            Get
                Return ResourceManager.GetString("next_calibration", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property next_check() As String
            Get
                Return ResourceManager.GetString("next_check", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property next_check_p() As String
            Get
                Return ResourceManager.GetString("next_check_p", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property next_date() As String
            Get
                Return ResourceManager.GetString("next_date", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property next_day_possibly_a_holiday() As String
            Get
                Return ResourceManager.GetString("next_day_possibly_a_holiday", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property next_day_possibly_holiday() As String
            Get
                Return ResourceManager.GetString("next_day_possibly_holiday", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property next_entry() As String
            Get
                Return ResourceManager.GetString("next_entry", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property next_examination_p1() As String
            Get
                Return ResourceManager.GetString("next_examination_p1", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property next_number() As String
            Get
                Return ResourceManager.GetString("next_number", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property next_string() As String
            Get
                Return ResourceManager.GetString("next_string", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property next_string1() As String
            Get
                Return ResourceManager.GetString("next_string1", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property next_travel() As String
            Get
                Return ResourceManager.GetString("next_travel", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property next_wizard() As String
            Get
                Return ResourceManager.GetString("next_wizard", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property nickname() As String
            Get
                Return ResourceManager.GetString("nickname", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property night() As String
            Get
                Return ResourceManager.GetString("night", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property night_bonus() As String
            Get
                Return ResourceManager.GetString("night_bonus", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property night_bonus_rates_over_twentyfive_cannot_be_exported() As String
            Get
                Return ResourceManager.GetString("night_bonus_rates_over_twentyfive_cannot_be_exported", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property night_shift() As String
            Get
                Return ResourceManager.GetString("night_shift", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property night_shift_bonus() As String
            Get
                Return ResourceManager.GetString("night_shift_bonus", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property night_shift_bonus_core() As String
            Get
                Return ResourceManager.GetString("night_shift_bonus_core", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property night_shift_sent() As String
            Get
                Return ResourceManager.GetString("night_shift_sent", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property night_shift_shortcut() As String
            Get
                Return ResourceManager.GetString("night_shift_shortcut", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property night_shift_stored() As String
            Get
                Return ResourceManager.GetString("night_shift_stored", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property night_shift_surcharge() As String
            Get
                Return ResourceManager.GetString("night_shift_surcharge", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property night_shift1() As String
            Get
                Return ResourceManager.GetString("night_shift1", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property night1() As String
            Get
                Return ResourceManager.GetString("night1", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property nightshift_accounting_hours_not_until_parameter1() As String
            Get
                Return ResourceManager.GetString("nightshift_accounting_hours_not_until_parameter1", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property nightshift_payment_does_not_need_to_be_payed_till_parameter1() As String
            Get
                Return ResourceManager.GetString("nightshift_payment_does_not_need_to_be_payed_till_parameter1", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property nightshift_payment_does_not_need_to_be_payed_till_parameter1_based_on_order() As String
            Get
                Return ResourceManager.GetString("nightshift_payment_does_not_need_to_be_payed_till_parameter1_based_on_order", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no() As String
            Get
                Return ResourceManager.GetString("no", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_2() As String
            Get
                Return ResourceManager.GetString("no_2", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_absence_time() As String
            Get
                Return ResourceManager.GetString("no_absence_time", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_accountable_data_available() As String
            Get
                Return ResourceManager.GetString("no_accountable_data_available", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property No_accounting_selected() As String
            Get
                Return ResourceManager.GetString("No_accounting_selected", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_action() As String
            Get
                Return ResourceManager.GetString("no_action", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_activities_available() As String
            Get
                Return ResourceManager.GetString("no_activities_available", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_additional_bonus() As String
            Get
                Return ResourceManager.GetString("no_additional_bonus", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_addresses_available() As String
            Get
                Return ResourceManager.GetString("no_addresses_available", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_appointment_selected_document_will_be_incomplete() As String
            Get
                Return ResourceManager.GetString("no_appointment_selected_document_will_be_incomplete", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_arrival_associated() As String
            Get
                Return ResourceManager.GetString("no_arrival_associated", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_arrivals_available_for_back_travel() As String
            Get
                Return ResourceManager.GetString("no_arrivals_available_for_back_travel", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_article_group() As String
            Get
                Return ResourceManager.GetString("no_article_group", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_article_group_selected() As String
            Get
                Return ResourceManager.GetString("no_article_group_selected", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_article_information_available() As String
            Get
                Return ResourceManager.GetString("no_article_information_available", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_article_selected() As String
            Get
                Return ResourceManager.GetString("no_article_selected", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_assigned_offer() As String
            Get
                Return ResourceManager.GetString("no_assigned_offer", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_assigned_opportunity() As String
            Get
                Return ResourceManager.GetString("no_assigned_opportunity", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_associated_planning() As String
            Get
                Return ResourceManager.GetString("no_associated_planning", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_away_time_on_this_day() As String
            Get
                Return ResourceManager.GetString("no_away_time_on_this_day", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_bank_selected() As String
            Get
                Return ResourceManager.GetString("no_bank_selected", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_base_contract_selected_document_is_incomplete() As String
            Get
                Return ResourceManager.GetString("no_base_contract_selected_document_is_incomplete", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_brackets() As String
            Get
                Return ResourceManager.GetString("no_brackets", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_calculation_available() As String
            Get
                Return ResourceManager.GetString("no_calculation_available", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_calculation_can_be_performed_for_the_selected_salary_type() As String
            Get
                Return ResourceManager.GetString("no_calculation_can_be_performed_for_the_selected_salary_type", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_calculation_module_licensed() As String
            Get
                Return ResourceManager.GetString("no_calculation_module_licensed", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property No_Cancellations_or_corrections_for_this_invoice_available() As String
            Get
                Return ResourceManager.GetString("No_Cancellations_or_corrections_for_this_invoice_available", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_client() As String
            Get
                Return ResourceManager.GetString("no_client", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_client_accounting() As String
            Get
                Return ResourceManager.GetString("no_client_accounting", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_client2() As String
            Get
                Return ResourceManager.GetString("no_client2", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_companies_available() As String
            Get
                Return ResourceManager.GetString("no_companies_available", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_company_name() As String
            Get
                Return ResourceManager.GetString("no_company_name", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_company_selected() As String
            Get
                Return ResourceManager.GetString("no_company_selected", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property No_consistency_problems_found() As String
            Get
                Return ResourceManager.GetString("No_consistency_problems_found", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_contact_given() As String
            Get
                Return ResourceManager.GetString("no_contact_given", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_contact_person_assigned() As String
            Get
                Return ResourceManager.GetString("no_contact_person_assigned", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_contact_person_given() As String
            Get
                Return ResourceManager.GetString("no_contact_person_given", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_contract_details() As String
            Get
                Return ResourceManager.GetString("no_contract_details", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_contract_number() As String
            Get
                Return ResourceManager.GetString("no_contract_number", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_contract_selected_document_will_be_incomplete() As String
            Get
                Return ResourceManager.GetString("no_contract_selected_document_will_be_incomplete", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_contract_type() As String
            Get
                Return ResourceManager.GetString("no_contract_type", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_cost_unit() As String
            Get
                Return ResourceManager.GetString("no_cost_unit", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_costcenter_selected() As String
            Get
                Return ResourceManager.GetString("no_costcenter_selected", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_credit_line() As String
            Get
                Return ResourceManager.GetString("no_credit_line", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_creditor_account_definied_invoice_can_not_be_accounted() As String
            Get
                Return ResourceManager.GetString("no_creditor_account_definied_invoice_can_not_be_accounted", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_current_revision() As String
            Get
                Return ResourceManager.GetString("no_current_revision", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_customer_assigned() As String
            Get
                Return ResourceManager.GetString("no_customer_assigned", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_dashboard_selected() As String
            Get
                Return ResourceManager.GetString("no_dashboard_selected", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_data() As String
            Get
                Return ResourceManager.GetString("no_data", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_data_available() As String
            Get
                Return ResourceManager.GetString("no_data_available", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_date() As String
            Get
                Return ResourceManager.GetString("no_date", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_day_information_scheduled() As String
            Get
                Return ResourceManager.GetString("no_day_information_scheduled", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_debitor_account_found_for_invoice_recipient() As String
            Get
                Return ResourceManager.GetString("no_debitor_account_found_for_invoice_recipient", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_default_folder_available() As String
            Get
                Return ResourceManager.GetString("no_default_folder_available", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_description() As String
            Get
                Return ResourceManager.GetString("no_description", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_description_2() As String
            Get
                Return ResourceManager.GetString("no_description_2", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_description_for_this_accounting_class_available() As String
            Get
                Return ResourceManager.GetString("no_description_for_this_accounting_class_available", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_description2() As String
            Get
                Return ResourceManager.GetString("no_description2", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_detail_information_available() As String
            Get
                Return ResourceManager.GetString("no_detail_information_available", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_devision() As String
            Get
                Return ResourceManager.GetString("no_devision", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_document_assigned() As String
            Get
                Return ResourceManager.GetString("no_document_assigned", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_document_created_for_invoice() As String
            Get
                Return ResourceManager.GetString("no_document_created_for_invoice", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_document_templates_are_available_for_this_accounting_level() As String
            Get
                Return ResourceManager.GetString("no_document_templates_are_available_for_this_accounting_level", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_dunning() As String
            Get
                Return ResourceManager.GetString("no_dunning", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_elements_for_resubmission() As String
            Get
                Return ResourceManager.GetString("no_elements_for_resubmission", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property No_email_created_for_these_clients() As String
            Get
                Return ResourceManager.GetString("No_email_created_for_these_clients", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_end_date() As String
            Get
                Return ResourceManager.GetString("no_end_date", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_enddate_quote() As String
            Get
                Return ResourceManager.GetString("no_enddate_quote", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_entries_found_for_date_text() As String
            Get
                Return ResourceManager.GetString("no_entries_found_for_date_text", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_escalation_needed() As String
            Get
                Return ResourceManager.GetString("no_escalation_needed", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_exportable_elements_available_for_this_object() As String
            Get
                Return ResourceManager.GetString("no_exportable_elements_available_for_this_object", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_external_dc_mandants_configurated() As String
            Get
                Return ResourceManager.GetString("no_external_dc_mandants_configurated", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_external_follow_up_company_selected_order_will_be_incomplete() As String
            Get
                Return ResourceManager.GetString("no_external_follow_up_company_selected_order_will_be_incomplete", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_free_workers_available() As String
            Get
                Return ResourceManager.GetString("no_free_workers_available", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_given_source_file() As String
            Get
                Return ResourceManager.GetString("no_given_source_file", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_health_insurance_company_selected() As String
            Get
                Return ResourceManager.GetString("no_health_insurance_company_selected", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_holiday() As String
            Get
                Return ResourceManager.GetString("no_holiday", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_holiday_follows() As String
            Get
                Return ResourceManager.GetString("no_holiday_follows", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_indication() As String
            Get
                Return ResourceManager.GetString("no_indication", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_information() As String
            Get
                Return ResourceManager.GetString("no_information", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_information_available() As String
            Get
                Return ResourceManager.GetString("no_information_available", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_information_short() As String
            Get
                Return ResourceManager.GetString("no_information_short", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_interfaces() As String
            Get
                Return ResourceManager.GetString("no_interfaces", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_intervall_time_planning_possible_text() As String
            Get
                Return ResourceManager.GetString("no_intervall_time_planning_possible_text", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_invoice_number() As String
            Get
                Return ResourceManager.GetString("no_invoice_number", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_invoice_numbers_can_be_doubled_assigned_for_all_in_the_framework_of_this_bill_generated_invoices_the_invoice_number_is_available_ As String
            Get
                Return ResourceManager.GetString("no_invoice_numbers_can_be_doubled_assigned_for_all_in_the_framework_of_this_bill_genera" &
                        "ted_invoices_the_invoice_number_is_available.", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_IRS_selected() As String
            Get
                Return ResourceManager.GetString("no_IRS_selected", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_item_data_available() As String
            Get
                Return ResourceManager.GetString("no_item_data_available", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_item_name_available() As String
            Get
                Return ResourceManager.GetString("no_item_name_available", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_job() As String
            Get
                Return ResourceManager.GetString("no_job", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_job_number() As String
            Get
                Return ResourceManager.GetString("no_job_number", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_labor_contract() As String
            Get
                Return ResourceManager.GetString("no_labor_contract", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_leased_personnel() As String
            Get
                Return ResourceManager.GetString("no_leased_personnel", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_leasing_contract_available() As String
            Get
                Return ResourceManager.GetString("no_leasing_contract_available", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_lines() As String
            Get
                Return ResourceManager.GetString("no_lines", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_linked_companies_available() As String
            Get
                Return ResourceManager.GetString("no_linked_companies_available", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_location() As String
            Get
                Return ResourceManager.GetString("no_location", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
