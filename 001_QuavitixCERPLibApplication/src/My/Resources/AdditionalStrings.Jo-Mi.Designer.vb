Namespace My.Resources

    Partial Public Class AdditionalStrings

        Public Shared ReadOnly Property job_with_article_upper_case() As String
            Get
                Return ResourceManager.GetString("job_with_article_upper_case", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property job_without_job_number() As String
            Get
                Return ResourceManager.GetString("job_without_job_number", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property jobframe_time_recording() As String
            Get
                Return ResourceManager.GetString("jobframe_time_recording", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property jobid() As String
            Get
                Return ResourceManager.GetString("jobid", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property jobname() As String
            Get
                Return ResourceManager.GetString("jobname", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property jobnumber() As String
            Get
                Return ResourceManager.GetString("jobnumber", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property jobref() As String
            Get
                Return ResourceManager.GetString("jobref", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property jobs() As String
            Get
                Return ResourceManager.GetString("jobs", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property jobs_or_offers() As String
            Get
                Return ResourceManager.GetString("jobs_or_offers", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property jobs_today() As String
            Get
                Return ResourceManager.GetString("jobs_today", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property journal_date() As String
            Get
                Return ResourceManager.GetString("journal_date", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property journal_type() As String
            Get
                Return ResourceManager.GetString("journal_type", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property july() As String
            Get
                Return ResourceManager.GetString("july", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property june() As String
            Get
                Return ResourceManager.GetString("june", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property just_own_appointment_categories() As String
            Get
                Return ResourceManager.GetString("just_own_appointment_categories", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property kalender_week_shortcut() As String
            Get
                Return ResourceManager.GetString("kalender_week_shortcut", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property keep_original_values_raw_in_invoice_outgoing() As String
            Get
                Return ResourceManager.GetString("keep_original_values_raw_in_invoice_outgoing", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property key() As String
            Get
                Return ResourceManager.GetString("key", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property kilobytes_shortcut() As String
            Get
                Return ResourceManager.GetString("kilobytes_shortcut", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property kilometers_co_driver() As String
            Get
                Return ResourceManager.GetString("kilometers_co_driver", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property kilometers_driver() As String
            Get
                Return ResourceManager.GetString("kilometers_driver", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property kilometers_driver_2() As String
            Get
                Return ResourceManager.GetString("kilometers_driver_2", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property kilometers_shortcut() As String
            Get
                Return ResourceManager.GetString("kilometers_shortcut", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property kind() As String
            Get
                Return ResourceManager.GetString("kind", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property km_co_driver() As String
            Get
                Return ResourceManager.GetString("km_co_driver", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property km_company() As String
            Get
                Return ResourceManager.GetString("km_company", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property km_company_car() As String
            Get
                Return ResourceManager.GetString("km_company_car", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property km_driver() As String
            Get
                Return ResourceManager.GetString("km_driver", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property kmb_short() As String
            Get
                Return ResourceManager.GetString("kmb_short", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property kmf_short() As String
            Get
                Return ResourceManager.GetString("kmf_short", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property kmr_short() As String
            Get
                Return ResourceManager.GetString("kmr_short", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property language() As String
            Get
                Return ResourceManager.GetString("language", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property language_auto() As String
            Get
                Return ResourceManager.GetString("language_auto", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property language_automatic() As String
            Get
                Return ResourceManager.GetString("language_automatic", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property language_code() As String
            Get
                Return ResourceManager.GetString("language_code", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property language_code_de() As String
            Get
                Return ResourceManager.GetString("language_code_de", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property language_code_en_en() As String
            Get
                Return ResourceManager.GetString("language_code_en_en", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property language_code_en_us() As String
            Get
                Return ResourceManager.GetString("language_code_en_us", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property language_code_es_es() As String
            Get
                Return ResourceManager.GetString("language_code_es_es", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property language_interactive() As String
            Get
                Return ResourceManager.GetString("language_interactive", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property language_settings() As String
            Get
                Return ResourceManager.GetString("language_settings", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property last() As String
            Get
                Return ResourceManager.GetString("last", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property last_accounting_date() As String
            Get
                Return ResourceManager.GetString("last_accounting_date", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property last_action() As String
            Get
                Return ResourceManager.GetString("last_action", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property last_action_date() As String
            Get
                Return ResourceManager.GetString("last_action_date", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property last_activity() As String
            Get
                Return ResourceManager.GetString("last_activity", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property last_change() As String
            Get
                Return ResourceManager.GetString("last_change", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property last_days_parameters() As String
            Get
                Return ResourceManager.GetString("last_days_parameters", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property last_days_with_parameter() As String
            Get
                Return ResourceManager.GetString("last_days_with_parameter", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property last_employment() As String
            Get
                Return ResourceManager.GetString("last_employment", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property last_exit() As String
            Get
                Return ResourceManager.GetString("last_exit", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property last_exit_until() As String
            Get
                Return ResourceManager.GetString("last_exit_until", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property last_exitdate() As String
            Get
                Return ResourceManager.GetString("last_exitdate", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property last_job() As String
            Get
                Return ResourceManager.GetString("last_job", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property last_month() As String
            Get
                Return ResourceManager.GetString("last_month", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property last_monthly_balance() As String
            Get
                Return ResourceManager.GetString("last_monthly_balance", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property last_open_application() As String
            Get
                Return ResourceManager.GetString("last_open_application", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property last_planned_jobs() As String
            Get
                Return ResourceManager.GetString("last_planned_jobs", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property last_planning_end() As String
            Get
                Return ResourceManager.GetString("last_planning_end", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property last_planning_start() As String
            Get
                Return ResourceManager.GetString("last_planning_start", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property last_quarter_year() As String
            Get
                Return ResourceManager.GetString("last_quarter_year", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property last_report_date() As String
            Get
                Return ResourceManager.GetString("last_report_date", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property last_report_short() As String
            Get
                Return ResourceManager.GetString("last_report_short", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property last_schedule_end_short() As String
            Get
                Return ResourceManager.GetString("last_schedule_end_short", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property last_schedule_start_short() As String
            Get
                Return ResourceManager.GetString("last_schedule_start_short", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property last_seven_days() As String
            Get
                Return ResourceManager.GetString("last_seven_days", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property last_thirty_days() As String
            Get
                Return ResourceManager.GetString("last_thirty_days", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property last_updated() As String
            Get
                Return ResourceManager.GetString("last_updated", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property last_usage_planned() As String
            Get
                Return ResourceManager.GetString("last_usage_planned", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property last_week() As String
            Get
                Return ResourceManager.GetString("last_week", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property last_work_account() As String
            Get
                Return ResourceManager.GetString("last_work_account", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property LastJob() As String
            Get
                Return ResourceManager.GetString("LastJob", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property lastname() As String
            Get
                Return ResourceManager.GetString("lastname", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property lat_entry() As String
            Get
                Return ResourceManager.GetString("lat_entry", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property late() As String
            Get
                Return ResourceManager.GetString("late", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property late_shift() As String
            Get
                Return ResourceManager.GetString("late_shift", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property late_shift_sent() As String
            Get
                Return ResourceManager.GetString("late_shift_sent", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property late_shift_shortcut() As String
            Get
                Return ResourceManager.GetString("late_shift_shortcut", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property late_shift_stored() As String
            Get
                Return ResourceManager.GetString("late_shift_stored", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property latent_need() As String
            Get
                Return ResourceManager.GetString("latent_need", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property leader() As String
            Get
                Return ResourceManager.GetString("leader", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property leased_personnel() As String
            Get
                Return ResourceManager.GetString("leased_personnel", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property lecturer() As String
            Get
                Return ResourceManager.GetString("lecturer", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property legal_form() As String
            Get
                Return ResourceManager.GetString("legal_form", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property legal_status_until() As String
            Get
                Return ResourceManager.GetString("legal_status_until", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property letterhead() As String
            Get
                Return ResourceManager.GetString("letterhead", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property level() As String
            Get
                Return ResourceManager.GetString("level", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property level_is_0() As String
            Get
                Return ResourceManager.GetString("level_is_0", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property level_of_detail_2D_overview() As String
            Get
                Return ResourceManager.GetString("level_of_detail_2D_overview", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property level_value() As String
            Get
                Return ResourceManager.GetString("level_value", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property level_value_percent() As String
            Get
                Return ResourceManager.GetString("level_value_percent", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property liability_account() As String
            Get
                Return ResourceManager.GetString("liability_account", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property licence_plate() As String
            Get
                Return ResourceManager.GetString("licence_plate", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property licence_plates() As String
            Get
                Return ResourceManager.GetString("licence_plates", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property LicenseService_application_will_shutdown() As String
            Get
                Return ResourceManager.GetString("LicenseService_application_will_shutdown", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property LicenseService_database_contains_more_employees_as_allowed() As String
            Get
                Return ResourceManager.GetString("LicenseService_database_contains_more_employees_as_allowed", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property LicenseService_error_message_eight() As String
            Get
                Return ResourceManager.GetString("LicenseService_error_message_eight", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property LicenseService_error_message_five() As String
            Get
                Return ResourceManager.GetString("LicenseService_error_message_five", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property LicenseService_error_message_four() As String
            Get
                Return ResourceManager.GetString("LicenseService_error_message_four", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property LicenseService_error_message_one() As String
            Get
                Return ResourceManager.GetString("LicenseService_error_message_one", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property LicenseService_error_message_seven() As String
            Get
                Return ResourceManager.GetString("LicenseService_error_message_seven", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property LicenseService_error_message_six() As String
            Get
                Return ResourceManager.GetString("LicenseService_error_message_six", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property LicenseService_error_message_three() As String
            Get
                Return ResourceManager.GetString("LicenseService_error_message_three", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property LicenseService_error_message_two() As String
            Get
                Return ResourceManager.GetString("LicenseService_error_message_two", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property LicenseService_licence_employee_management_text() As String
            Get
                Return ResourceManager.GetString("LicenseService_licence_employee_management_text", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property LicenseService_message_is_shown_x_times_before_shutdown() As String
            Get
                Return ResourceManager.GetString("LicenseService_message_is_shown_x_times_before_shutdown", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property limited() As String
            Get
                Return ResourceManager.GetString("limited", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property limited_contracts_must_have_an_enddate() As String
            Get
                Return ResourceManager.GetString("limited_contracts_must_have_an_enddate", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property line() As String
            Get
                Return ResourceManager.GetString("line", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property link_tour_to_project() As String
            Get
                Return ResourceManager.GetString("link_tour_to_project", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property list_of_activities() As String
            Get
                Return ResourceManager.GetString("list_of_activities", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property list_of_created_documents() As String
            Get
                Return ResourceManager.GetString("list_of_created_documents", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property list_view() As String
            Get
                Return ResourceManager.GetString("list_view", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property list_view_is_filtered() As String
            Get
                Return ResourceManager.GetString("list_view_is_filtered", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property load_data() As String
            Get
                Return ResourceManager.GetString("load_data", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property load_qualification_template() As String
            Get
                Return ResourceManager.GetString("load_qualification_template", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property loading() As String
            Get
                Return ResourceManager.GetString("loading", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property loading_data() As String
            Get
                Return ResourceManager.GetString("loading_data", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property loading_press_f5_for_refresh() As String
            Get
                Return ResourceManager.GetString("loading_press_f5_for_refresh", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property loan_group() As String
            Get
                Return ResourceManager.GetString("loan_group", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property loan_groups() As String
            Get
                Return ResourceManager.GetString("loan_groups", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property loan_personell_group() As String
            Get
                Return ResourceManager.GetString("loan_personell_group", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property loan_personnel_group() As String
            Get
                Return ResourceManager.GetString("loan_personnel_group", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property local_time() As String
            Get
                Return ResourceManager.GetString("local_time", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property location() As String
            Get
                Return ResourceManager.GetString("location", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property location_2() As String
            Get
                Return ResourceManager.GetString("location_2", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property location_business() As String
            Get
                Return ResourceManager.GetString("location_business", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property location_contact() As String
            Get
                Return ResourceManager.GetString("location_contact", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property location_contact_short() As String
            Get
                Return ResourceManager.GetString("location_contact_short", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property location_mobile() As String
            Get
                Return ResourceManager.GetString("location_mobile", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property location_telephone() As String
            Get
                Return ResourceManager.GetString("location_telephone", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property lock_accounting_period() As String
            Get
                Return ResourceManager.GetString("lock_accounting_period", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property locked() As String
            Get
                Return ResourceManager.GetString("locked", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property logging_level() As String
            Get
                Return ResourceManager.GetString("logging_level", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property long_rental() As String
            Get
                Return ResourceManager.GetString("long_rental", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property lost_sales_opportunity() As String
            Get
                Return ResourceManager.GetString("lost_sales_opportunity", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property low() As String
            Get
                Return ResourceManager.GetString("low", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property lump_sum_travel_time() As String
            Get
                Return ResourceManager.GetString("lump_sum_travel_time", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property lump_sum_travel_time_for_customer_invalid() As String
            Get
                Return ResourceManager.GetString("lump_sum_travel_time_for_customer_invalid", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property lump_sum_travel_time_for_employee_invalid() As String
            Get
                Return ResourceManager.GetString("lump_sum_travel_time_for_employee_invalid", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property mail() As String
            Get
                Return ResourceManager.GetString("mail", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property mail_body() As String
            Get
                Return ResourceManager.GetString("mail_body", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property mail_read() As String
            Get
                Return ResourceManager.GetString("mail_read", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property mail_service_description() As String
            Get
                Return ResourceManager.GetString("mail_service_description", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property mail_service_name() As String
            Get
                Return ResourceManager.GetString("mail_service_name", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property mails_all_elements() As String
            Get
                Return ResourceManager.GetString("mails_all_elements", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property main_address() As String
            Get
                Return ResourceManager.GetString("main_address", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property main_branch() As String
            Get
                Return ResourceManager.GetString("main_branch", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property main_window() As String
            Get
                Return ResourceManager.GetString("main_window", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property maintaining() As String
            Get
                Return ResourceManager.GetString("maintaining", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property maintenance_order() As String
            Get
                Return ResourceManager.GetString("maintenance_order", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property maintenance_support_contract() As String
            Get
                Return ResourceManager.GetString("maintenance_support_contract", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property male() As String
            Get
                Return ResourceManager.GetString("male", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property manage_background_cleanup_operations() As String
            Get
                Return ResourceManager.GetString("manage_background_cleanup_operations", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property manager_() As String
            Get
                Return ResourceManager.GetString("manager_", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property mandant() As String
            Get
                Return ResourceManager.GetString("mandant", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property mandant_number() As String
            Get
                Return ResourceManager.GetString("mandant_number", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property mandate_from() As String
            Get
                Return ResourceManager.GetString("mandate_from", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property mandate_id() As String
            Get
                Return ResourceManager.GetString("mandate_id", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property mandate_is_active() As String
            Get
                Return ResourceManager.GetString("mandate_is_active", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property mandate_is_withdrawn() As String
            Get
                Return ResourceManager.GetString("mandate_is_withdrawn", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property manual() As String
            Get
                Return ResourceManager.GetString("manual", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property manual_accounting_position() As String
            Get
                Return ResourceManager.GetString("manual_accounting_position", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property manual_balance() As String
            Get
                Return ResourceManager.GetString("manual_balance", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property manual_created_number() As String
            Get
                Return ResourceManager.GetString("manual_created_number", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property manual_email_address() As String
            Get
                Return ResourceManager.GetString("manual_email_address", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property manual_invoice() As String
            Get
                Return ResourceManager.GetString("manual_invoice", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property manual_invoice_cancellation_number() As String
            Get
                Return ResourceManager.GetString("manual_invoice_cancellation_number", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property manual_invoice_credit_number() As String
            Get
                Return ResourceManager.GetString("manual_invoice_credit_number", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property manual_invoice_number() As String
            Get
                Return ResourceManager.GetString("manual_invoice_number", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property manual_item() As String
            Get
                Return ResourceManager.GetString("manual_item", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property manual_journal_entry() As String
            Get
                Return ResourceManager.GetString("manual_journal_entry", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property manual_number() As String
            Get
                Return ResourceManager.GetString("manual_number", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property manual_payment() As String
            Get
                Return ResourceManager.GetString("manual_payment", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property manual_personnel_service() As String
            Get
                Return ResourceManager.GetString("manual_personnel_service", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property manual_posting() As String
            Get
                Return ResourceManager.GetString("manual_posting", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property manual_service_position() As String
            Get
                Return ResourceManager.GetString("manual_service_position", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property manual_text_position() As String
            Get
                Return ResourceManager.GetString("manual_text_position", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property manual_working_part() As String
            Get
                Return ResourceManager.GetString("manual_working_part", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property manuell() As String
            Get
                Return ResourceManager.GetString("manuell", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property manuell_type() As String
            Get
                Return ResourceManager.GetString("manuell_type", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property manuelly_planned_type() As String
            Get
                Return ResourceManager.GetString("manuelly_planned_type", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property manufacturer() As String
            Get
                Return ResourceManager.GetString("manufacturer", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property march() As String
            Get
                Return ResourceManager.GetString("march", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property mark() As String
            Get
                Return ResourceManager.GetString("mark", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property mark_new_contacts_as_location() As String
            Get
                Return ResourceManager.GetString("mark_new_contacts_as_location", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property marked_elements_will_be_moved_to_den_objects_without_sending_title() As String
            Get
                Return ResourceManager.GetString("marked_elements_will_be_moved_to_den_objects_without_sending_title", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property marked_elements_will_be_moved_to_outbox_text() As String
            Get
                Return ResourceManager.GetString("marked_elements_will_be_moved_to_outbox_text", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property marked_elements_will_be_moved_to_outbox_title() As String
            Get
                Return ResourceManager.GetString("marked_elements_will_be_moved_to_outbox_title", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property marked_elements_will_be_moved_to_send_objects_without_sending_text() As String
            Get
                Return ResourceManager.GetString("marked_elements_will_be_moved_to_send_objects_without_sending_text", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property marketing_campaign() As String
            Get
                Return ResourceManager.GetString("marketing_campaign", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property master_company() As String
            Get
                Return ResourceManager.GetString("master_company", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property master_data() As String
            Get
                Return ResourceManager.GetString("master_data", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property master_part() As String
            Get
                Return ResourceManager.GetString("master_part", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property match_code() As String
            Get
                Return ResourceManager.GetString("match_code", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property matches_requirement() As String
            Get
                Return ResourceManager.GetString("matches_requirement", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property matching_applicants() As String
            Get
                Return ResourceManager.GetString("matching_applicants", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property matching_criteria() As String
            Get
                Return ResourceManager.GetString("matching_criteria", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property matching_persons_relevance_greater_than() As String
            Get
                Return ResourceManager.GetString("matching_persons_relevance_greater_than", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property material() As String
            Get
                Return ResourceManager.GetString("material", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property material_costs() As String
            Get
                Return ResourceManager.GetString("material_costs", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property material_description() As String
            Get
                Return ResourceManager.GetString("material_description", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property material_management() As String
            Get
                Return ResourceManager.GetString("material_management", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property max_capitalized() As String
            Get
                Return ResourceManager.GetString("max_capitalized", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property max_count() As String
            Get
                Return ResourceManager.GetString("max_count", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property max_count_exceeded() As String
            Get
                Return ResourceManager.GetString("max_count_exceeded", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property max_count_nearly_reached() As String
            Get
                Return ResourceManager.GetString("max_count_nearly_reached", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property max_count_not_reached() As String
            Get
                Return ResourceManager.GetString("max_count_not_reached", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property max_count_reached() As String
            Get
                Return ResourceManager.GetString("max_count_reached", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property max_count_unknown() As String
            Get
                Return ResourceManager.GetString("max_count_unknown", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property max_short() As String
            Get
                Return ResourceManager.GetString("max_short", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property may() As String
            Get
                Return ResourceManager.GetString("may", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property medical_examination() As String
            Get
                Return ResourceManager.GetString("medical_examination", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property medical_examinations() As String
            Get
                Return ResourceManager.GetString("medical_examinations", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property medical_pre_examination_added() As String
            Get
                Return ResourceManager.GetString("medical_pre_examination_added", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property medical_pre_examination_edited() As String
            Get
                Return ResourceManager.GetString("medical_pre_examination_edited", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property megabytes_shortcut() As String
            Get
                Return ResourceManager.GetString("megabytes_shortcut", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property menu_ribbon_commands_successfully_refreshed() As String
            Get
                Return ResourceManager.GetString("menu_ribbon_commands_successfully_refreshed", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property message() As String
            Get
                Return ResourceManager.GetString("message", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property message_error() As String
            Get
                Return ResourceManager.GetString("message_error", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property message_first_date() As String
            Get
                Return ResourceManager.GetString("message_first_date", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property message_sent() As String
            Get
                Return ResourceManager.GetString("message_sent", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property microsoft_excel_preview_data() As String
            Get
                Return ResourceManager.GetString("microsoft_excel_preview_data", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property microsoft_excel_worksheet() As String
            Get
                Return ResourceManager.GetString("microsoft_excel_worksheet", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property microsoft_excel_worksheet_xls() As String
            Get
                Return ResourceManager.GetString("microsoft_excel_worksheet_xls", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property min_shortcut() As String
            Get
                Return ResourceManager.GetString("min_shortcut", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property mini_license() As String
            Get
                Return ResourceManager.GetString("mini_license", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property minijob_limited() As String
            Get
                Return ResourceManager.GetString("minijob_limited", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property minijob_unlimited() As String
            Get
                Return ResourceManager.GetString("minijob_unlimited", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property minimm_wage_bonus_night() As String
            Get
                Return ResourceManager.GetString("minimm_wage_bonus_night", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property minimum_remuneration_incl_use() As String
            Get
                Return ResourceManager.GetString("minimum_remuneration_incl_use", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property minimum_wage_bonus() As String
            Get
                Return ResourceManager.GetString("minimum_wage_bonus", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property minimum_wage_bonus_excess() As String
            Get
                Return ResourceManager.GetString("minimum_wage_bonus_excess", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property minimum_wage_bonus_holiday() As String
            Get
                Return ResourceManager.GetString("minimum_wage_bonus_holiday", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property minimum_wage_bonus_night_core() As String
            Get
                Return ResourceManager.GetString("minimum_wage_bonus_night_core", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property minimum_wage_bonus_saturday() As String
            Get
                Return ResourceManager.GetString("minimum_wage_bonus_saturday", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property minimum_wage_bonus_sunday() As String
            Get
                Return ResourceManager.GetString("minimum_wage_bonus_sunday", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property minutes_till_start() As String
            Get
                Return ResourceManager.GetString("minutes_till_start", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property miscellaneous() As String
            Get
                Return ResourceManager.GetString("miscellaneous", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property missing() As String
            Get
                Return ResourceManager.GetString("missing", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property missing_article_group() As String
            Get
                Return ResourceManager.GetString("missing_article_group", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property missing_report_entry_for_person() As String
            Get
                Return ResourceManager.GetString("missing_report_entry_for_person", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property missing_report_for_this_person() As String
            Get
                Return ResourceManager.GetString("missing_report_for_this_person", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property missing_revenue_account_for_one_or_more_positions() As String
            Get
                Return ResourceManager.GetString("missing_revenue_account_for_one_or_more_positions", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property missing_rights_for_value_change() As String
            Get
                Return ResourceManager.GetString("missing_rights_for_value_change", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property missing2() As String
            Get
                Return ResourceManager.GetString("missing2", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property missing3() As String
            Get
                Return ResourceManager.GetString("missing3", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property mitarbeiter_zeitabrechnung_gemäß_igz_tarifvertrag_erweitert() As String
            Get
                Return ResourceManager.GetString("mitarbeiter_zeitabrechnung_gemäß_igz_tarifvertrag_erweitert", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property mixed() As String
            Get
                Return ResourceManager.GetString("mixed", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property mixed_job_personnel_leasing_work_contract() As String
            Get
                Return ResourceManager.GetString("mixed_job_personnel_leasing_work_contract", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property mixed_job_service_contract() As String
            Get
                Return ResourceManager.GetString("mixed_job_service_contract", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property mixed_job_work_service() As String
            Get
                Return ResourceManager.GetString("mixed_job_work_service", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property mixed_order() As String
            Get
                Return ResourceManager.GetString("mixed_order", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
