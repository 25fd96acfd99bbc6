Namespace My.Resources

    Partial Public Class AdditionalStrings

        Public Shared ReadOnly Property the_template_file_required_for_this_operation_is_not_installed_you_may_have_used_a_report_grouping_level_for_which_no_pdf_template_exists_please_contact_your_application_administrator_to_learn_how_to_create_and_install__this_template_file() As String
            Get
                Return ResourceManager.GetString("the_template_file_required_for_this_operation_is_not_installed_you_may_have_used_a_rep" &
                        "ort_grouping_level_for_which_no_pdf_template_exists_please_contact_your_applicat" &
                        "ion_administrator_to_learn_how_to_create_and_install_ this_template_file", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property the_template_has_been_changed() As String
            Get
                Return ResourceManager.GetString("the_template_has_been_changed", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property there_are_informations_for_this_positoin() As String
            Get
                Return ResourceManager.GetString("there_are_informations_for_this_positoin", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property there_are_no_attachments() As String
            Get
                Return ResourceManager.GetString("there_are_no_attachments", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property there_are_no_e_mail_addresses_available() As String
            Get
                Return ResourceManager.GetString("there_are_no_e_mail_addresses_available", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property there_are_no_elements_for_resubmission() As String
            Get
                Return ResourceManager.GetString("there_are_no_elements_for_resubmission", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property there_are_no_employess_available_that_are_linked_to_employees_from_other_mandants() As String
            Get
                Return ResourceManager.GetString("there_are_no_employess_available_that_are_linked_to_employees_from_other_mandants", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property there_are_no_messages_from_the_database_subsystem() As String
            Get
                Return ResourceManager.GetString("there_are_no_messages_from_the_database_subsystem", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property there_are_no_objects_in_this_view() As String
            Get
                Return ResourceManager.GetString("there_are_no_objects_in_this_view", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property there_are_no_outgoing_invoices() As String
            Get
                Return ResourceManager.GetString("there_are_no_outgoing_invoices", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property there_are_no_outgoing_invoices_for_this_job() As String
            Get
                Return ResourceManager.GetString("there_are_no_outgoing_invoices_for_this_job", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property there_are_no_plant_parts_for_this_order() As String
            Get
                Return ResourceManager.GetString("there_are_no_plant_parts_for_this_order", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property there_are_no_sepa_mandates_available() As String
            Get
                Return ResourceManager.GetString("there_are_no_sepa_mandates_available", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property There_are_payments_accounted_for_this_invoice() As String
            Get
                Return ResourceManager.GetString("There_are_payments_accounted_for_this_invoice", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property there_are_warnings() As String
            Get
                Return ResourceManager.GetString("there_are_warnings", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property there_are_warnings_for_this_position() As String
            Get
                Return ResourceManager.GetString("there_are_warnings_for_this_position", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property there_have_been() As String
            Get
                Return ResourceManager.GetString("there_have_been", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property there_is_no_assigned_offer() As String
            Get
                Return ResourceManager.GetString("there_is_no_assigned_offer", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property there_is_no_attachment_for_this_offer() As String
            Get
                Return ResourceManager.GetString("there_is_no_attachment_for_this_offer", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property there_is_no_list_of_available_workers_for_the_past() As String
            Get
                Return ResourceManager.GetString("there_is_no_list_of_available_workers_for_the_past", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property there_where_p_applicants_employees_found() As String
            Get
                Return ResourceManager.GetString("there_where_p_applicants_employees_found", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property there_will_be_p_document_be_generated_for_this_employee() As String
            Get
                Return ResourceManager.GetString("there_will_be_p_document_be_generated_for_this_employee", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property there_will_be_p_documents_be_generated_for_this_employee() As String
            Get
                Return ResourceManager.GetString("there_will_be_p_documents_be_generated_for_this_employee", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property this_accounting_was_created_through_an_automatic_settlement_do_you_want_to_remove_this_element() As String
            Get
                Return ResourceManager.GetString("this_accounting_was_created_through_an_automatic_settlement_do_you_want_to_remove_this_e" &
                        "lement", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property this_action_can_not_be_undone() As String
            Get
                Return ResourceManager.GetString("this_action_can_not_be_undone", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property this_action_cannot_be_undone() As String
            Get
                Return ResourceManager.GetString("this_action_cannot_be_undone", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property this_action_generates_an_invoice_no_for_this_invoice() As String
            Get
                Return ResourceManager.GetString("this_action_generates_an_invoice_no_for_this_invoice", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property this_category_already_contains_subcategories() As String
            Get
                Return ResourceManager.GetString("this_category_already_contains_subcategories", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property this_check_instruction() As String
            Get
                Return ResourceManager.GetString("this_check_instruction", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property this_contact_has_no_company_assigned_to_select_a_division() As String
            Get
                Return ResourceManager.GetString("this_contact_has_no_company_assigned_to_select_a_division", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property this_element_contains_a_report_the_base_type_cannot_be_changed_anymore() As String
            Get
                Return ResourceManager.GetString("this_element_contains_a_report_the_base_type_cannot_be_changed_anymore", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property this_element_is_already_used_for_personnel_leasing() As String
            Get
                Return ResourceManager.GetString("this_element_is_already_used_for_personnel_leasing", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property this_element_is_already_used_for_work_contracts() As String
            Get
                Return ResourceManager.GetString("this_element_is_already_used_for_work_contracts", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property this_element_must_be_saved_in_order_to_change_the_base_type_to_work_contract() As String
            Get
                Return ResourceManager.GetString("this_element_must_be_saved_in_order_to_change_the_base_type_to_work_contract", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property this_employee_does_not_have_an_assigned_company_no_contract_can_be_created() As String
            Get
                Return ResourceManager.GetString("this_employee_does_not_have_an_assigned_company_no_contract_can_be_created", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property this_employee_is_assigned_to_an_external_subcontractor() As String
            Get
                Return ResourceManager.GetString("this_employee_is_assigned_to_an_external_subcontractor", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property this_employee_is_assigned_to_an_internal_subcontractor() As String
            Get
                Return ResourceManager.GetString("this_employee_is_assigned_to_an_internal_subcontractor", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property this_employee_is_assigned_to_your_company() As String
            Get
                Return ResourceManager.GetString("this_employee_is_assigned_to_your_company", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property this_employee_is_locked() As String
            Get
                Return ResourceManager.GetString("this_employee_is_locked", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property this_file_path_is_not_correct() As String
            Get
                Return ResourceManager.GetString("this_file_path_is_not_correct", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property this_function_create_manual_invoice() As String
            Get
                Return ResourceManager.GetString("this_function_create_manual_invoice", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property this_function_create_manual_invoice_preview() As String
            Get
                Return ResourceManager.GetString("this_function_create_manual_invoice_preview", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property this_function_creates_the_invoices_and_marks_the_corresponding_persons_in_the_database_as_settled_This_function_can_only_be_executed_once_with_this_payroll_run() As String
            Get
                Return ResourceManager.GetString("this_function_creates_the_invoices_and_marks_the_corresponding_persons_in_the_database_a" &
                        "s_settled_This_function_can_only_be_executed_once_with_this_payroll_run", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property this_function_creates_the_invoices_and_marks_the_corresponding_persons_in_the_database_as_settled_this_function_can_only_be_executed_once_with_this_payroll_run_would_you_like_to_continue() As String
            Get
                Return ResourceManager.GetString("this_function_creates_the_invoices_and_marks_the_corresponding_persons_in_the_database_a" &
                        "s_settled_this_function_can_only_be_executed_once_with_this_payroll_run_would_y" &
                        "ou_like_to_continue", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property this_function_is_currently_not_available() As String
            Get
                Return ResourceManager.GetString("this_function_is_currently_not_available", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property this_is_p_update_p() As String
            Get
                Return ResourceManager.GetString("this_is_p_update_p", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property This_job_contains_more_personnel_positions_employees_cannot_be_opened_with_a_double_click() As String
            Get
                Return ResourceManager.GetString("This_job_contains_more_personnel_positions_employees_cannot_be_opened_with_a_double_click", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property this_job_has_no_accounting_office() As String
            Get
                Return ResourceManager.GetString("this_job_has_no_accounting_office", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property this_job_has_no_client() As String
            Get
                Return ResourceManager.GetString("this_job_has_no_client", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property this_job_in_brackets() As String
            Get
                Return ResourceManager.GetString("this_job_in_brackets", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property this_job_is_already_assigned_to_an_offer() As String
            Get
                Return ResourceManager.GetString("this_job_is_already_assigned_to_an_offer", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property this_line_is_managed_by_dispocalc_and_can_not_be_removed() As String
            Get
                Return ResourceManager.GetString("this_line_is_managed_by_dispocalc_and_can_not_be_removed", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property this_month() As String
            Get
                Return ResourceManager.GetString("this_month", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property this_object_cannot_be_opened() As String
            Get
                Return ResourceManager.GetString("this_object_cannot_be_opened", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property this_object_cannot_be_opened_due_to_insufficient_rights() As String
            Get
                Return ResourceManager.GetString("this_object_cannot_be_opened_due_to_insufficient_rights", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property this_object_must_be_saved_in_order_to_change_the_base_type_to_personnel_leasing() As String
            Get
                Return ResourceManager.GetString("this_object_must_be_saved_in_order_to_change_the_base_type_to_personnel_leasing", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property this_offer_was_not_yet_continued_to_a_job() As String
            Get
                Return ResourceManager.GetString("this_offer_was_not_yet_continued_to_a_job", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property this_option_is_disabled_because_this_account_provider_does_not_support_automatic_password_generation() As String
            Get
                Return ResourceManager.GetString("this_option_is_disabled_because_this_account_provider_does_not_support_automatic_passwo" &
                        "rd_generation", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property this_person_does_not_have_a_last_job() As String
            Get
                Return ResourceManager.GetString("this_person_does_not_have_a_last_job", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property this_personnel_position_contains_employees_and_cannot_be_removed() As String
            Get
                Return ResourceManager.GetString("this_personnel_position_contains_employees_and_cannot_be_removed", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property this_process_may_vary_depending_on_your_Internet_connection() As String
            Get
                Return ResourceManager.GetString("this_process_may_vary_depending_on_your_Internet_connection", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property this_report_is_locked_by_a_workflow() As String
            Get
                Return ResourceManager.GetString("this_report_is_locked_by_a_workflow", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property this_selection_has_no_templates() As String
            Get
                Return ResourceManager.GetString("this_selection_has_no_templates", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property this_service_position_contains_elements_and_cannot_be_removed() As String
            Get
                Return ResourceManager.GetString("this_service_position_contains_elements_and_cannot_be_removed", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property this_shift_is_not_available() As String
            Get
                Return ResourceManager.GetString("this_shift_is_not_available", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property this_template_can_only_be_called_from_a_person_on_the_tab_general() As String
            Get
                Return ResourceManager.GetString("this_template_can_only_be_called_from_a_person_on_the_tab_general", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property this_user_will_be_configured_for_the_first_time() As String
            Get
                Return ResourceManager.GetString("this_user_will_be_configured_for_the_first_time", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property this_value_comes_from_the_client_contact_or_location_contact() As String
            Get
                Return ResourceManager.GetString("this_value_comes_from_the_client_contact_or_location_contact", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property three_shift_schedule() As String
            Get
                Return ResourceManager.GetString("three_shift_schedule", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property thuesday_short() As String
            Get
                Return ResourceManager.GetString("thuesday_short", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property thursday_short() As String
            Get
                Return ResourceManager.GetString("thursday_short", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property thursday_shortcut() As String
            Get
                Return ResourceManager.GetString("thursday_shortcut", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ticket_is_overdue_escalation_necessary() As String
            Get
                Return ResourceManager.GetString("ticket_is_overdue_escalation_necessary", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ticket_is_overdue_soon_escalation_possibly_required() As String
            Get
                Return ResourceManager.GetString("ticket_is_overdue_soon_escalation_possibly_required", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ticket_nr_doublepoint() As String
            Get
                Return ResourceManager.GetString("ticket_nr_doublepoint", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ticket_number() As String
            Get
                Return ResourceManager.GetString("ticket_number", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ticket_number_and_title_copied_to_clipboard() As String
            Get
                Return ResourceManager.GetString("ticket_number_and_title_copied_to_clipboard", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ticket_numbers_already_copied_to_clipboard() As String
            Get
                Return ResourceManager.GetString("ticket_numbers_already_copied_to_clipboard", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ticket_overview() As String
            Get
                Return ResourceManager.GetString("ticket_overview", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ticket_status_was_changed() As String
            Get
                Return ResourceManager.GetString("ticket_status_was_changed", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ticket_type() As String
            Get
                Return ResourceManager.GetString("ticket_type", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property till() As String
            Get
                Return ResourceManager.GetString("till", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property time_account() As String
            Get
                Return ResourceManager.GetString("time_account", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property time_account_net() As String
            Get
                Return ResourceManager.GetString("time_account_net", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property time_and_article_recording() As String
            Get
                Return ResourceManager.GetString("time_and_article_recording", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property time_collision_warning_active() As String
            Get
                Return ResourceManager.GetString("time_collision_warning_active", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property time_collision_warning_inactive() As String
            Get
                Return ResourceManager.GetString("time_collision_warning_inactive", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property time_collision_with_order() As String
            Get
                Return ResourceManager.GetString("time_collision_with_order", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property time_data_import_completed() As String
            Get
                Return ResourceManager.GetString("time_data_import_completed", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property time_data_import_incompleted() As String
            Get
                Return ResourceManager.GetString("time_data_import_incompleted", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property time_given_is_invalid_please_insert_valid_time() As String
            Get
                Return ResourceManager.GetString("time_given_is_invalid_please_insert_valid_time", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property time_limit_days() As String
            Get
                Return ResourceManager.GetString("time_limit_days", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property time_period_invalid_please_insert_valid_time_period() As String
            Get
                Return ResourceManager.GetString("time_period_invalid_please_insert_valid_time_period", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property time_recording_early_shift_shift_1() As String
            Get
                Return ResourceManager.GetString("time_recording_early_shift_shift_1", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property time_recording_kw() As String
            Get
                Return ResourceManager.GetString("time_recording_kw", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property time_recording_late_shift_shift_2() As String
            Get
                Return ResourceManager.GetString("time_recording_late_shift_shift_2", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property time_recording_month() As String
            Get
                Return ResourceManager.GetString("time_recording_month", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property time_recording_month2() As String
            Get
                Return ResourceManager.GetString("time_recording_month2", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property time_recording_night_shift() As String
            Get
                Return ResourceManager.GetString("time_recording_night_shift", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property time_recording_total() As String
            Get
                Return ResourceManager.GetString("time_recording_total", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property time_tracker() As String
            Get
                Return ResourceManager.GetString("time_tracker", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property time_tracking() As String
            Get
                Return ResourceManager.GetString("time_tracking", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property timetracker_needs_an_entry_date() As String
            Get
                Return ResourceManager.GetString("timetracker_needs_an_entry_date", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property title() As String
            Get
                Return ResourceManager.GetString("title", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property title1() As String
            Get
                Return ResourceManager.GetString("title1", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property to_capital_letter() As String
            Get
                Return ResourceManager.GetString("to_capital_letter", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property to_client() As String
            Get
                Return ResourceManager.GetString("to_client", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property to_cw() As String
            Get
                Return ResourceManager.GetString("to_cw", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property to_date() As String
            Get
                Return ResourceManager.GetString("to_date", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property to_finish_off() As String
            Get
                Return ResourceManager.GetString("to_finish_off", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property to_invoice() As String
            Get
                Return ResourceManager.GetString("to_invoice", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property to_minimize() As String
            Get
                Return ResourceManager.GetString("to_minimize", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property to_opportunity() As String
            Get
                Return ResourceManager.GetString("to_opportunity", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property to_partner() As String
            Get
                Return ResourceManager.GetString("to_partner", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property to_performe_this_action_the_object_must_be_saved() As String
            Get
                Return ResourceManager.GetString("to_performe_this_action_the_object_must_be_saved", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property to_string() As String
            Get
                Return ResourceManager.GetString("to_string", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property to_string2() As String
            Get
                Return ResourceManager.GetString("to_string2", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property to2_string() As String
            Get
                Return ResourceManager.GetString("to2_string", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property today() As String
            Get
                Return ResourceManager.GetString("today", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property TodayJobs() As String
            Get
                Return ResourceManager.GetString("TodayJobs", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property tomorrow() As String
            Get
                Return ResourceManager.GetString("tomorrow", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property too_little_locked_parts_entered() As String
            Get
                Return ResourceManager.GetString("too_little_locked_parts_entered", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property too_little_not_okay_parts_entered() As String
            Get
                Return ResourceManager.GetString("too_little_not_okay_parts_entered", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property too_little_reworked_okay_parts_entered() As String
            Get
                Return ResourceManager.GetString("too_little_reworked_okay_parts_entered", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property too_little_reworked_parts_entered() As String
            Get
                Return ResourceManager.GetString("too_little_reworked_parts_entered", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property too_much_locked_parts_entered() As String
            Get
                Return ResourceManager.GetString("too_much_locked_parts_entered", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property too_much_not_okay_parts_entered() As String
            Get
                Return ResourceManager.GetString("too_much_not_okay_parts_entered", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property too_much_reworked_okay_parts_entered() As String
            Get
                Return ResourceManager.GetString("too_much_reworked_okay_parts_entered", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property too_much_reworked_parts_entered() As String
            Get
                Return ResourceManager.GetString("too_much_reworked_parts_entered", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property too_much_rows_shiftplan() As String
            Get
                Return ResourceManager.GetString("too_much_rows_shiftplan", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property tool() As String
            Get
                Return ResourceManager.GetString("tool", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property tool_measure_instrument() As String
            Get
                Return ResourceManager.GetString("tool_measure_instrument", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property tool_to_check() As String
            Get
                Return ResourceManager.GetString("tool_to_check", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property tool1() As String
            Get
                Return ResourceManager.GetString("tool1", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property tooling_cost() As String
            Get
                Return ResourceManager.GetString("tooling_cost", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property tools() As String
            Get
                Return ResourceManager.GetString("tools", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property total() As String
            Get
                Return ResourceManager.GetString("total", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property total_capital() As String
            Get
                Return ResourceManager.GetString("total_capital", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property total_distribution_ok_not_ok() As String
            Get
                Return ResourceManager.GetString("total_distribution_ok_not_ok", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property total_price() As String
            Get
                Return ResourceManager.GetString("total_price", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property total_price_brutto() As String
            Get
                Return ResourceManager.GetString("total_price_brutto", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property total_short() As String
            Get
                Return ResourceManager.GetString("total_short", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property total_time_recording_exceeds_ten_hours() As String
            Get
                Return ResourceManager.GetString("total_time_recording_exceeds_ten_hours", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property total_value() As String
            Get
                Return ResourceManager.GetString("total_value", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property total_value2() As String
            Get
                Return ResourceManager.GetString("total_value2", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property tracing_string() As String
            Get
                Return ResourceManager.GetString("tracing_string", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property trainer() As String
            Get
                Return ResourceManager.GetString("trainer", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property training() As String
            Get
                Return ResourceManager.GetString("training", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property trainings() As String
            Get
                Return ResourceManager.GetString("trainings", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property transport_detailed_info() As String
            Get
                Return ResourceManager.GetString("transport_detailed_info", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property travel() As String
            Get
                Return ResourceManager.GetString("travel", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property travel_agency() As String
            Get
                Return ResourceManager.GetString("travel_agency", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property travel_by_train() As String
            Get
                Return ResourceManager.GetString("travel_by_train", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property travel_cost_accounting() As String
            Get
                Return ResourceManager.GetString("travel_cost_accounting", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property travel_date() As String
            Get
                Return ResourceManager.GetString("travel_date", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property travel_day() As String
            Get
                Return ResourceManager.GetString("travel_day", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property travel_duration() As String
            Get
                Return ResourceManager.GetString("travel_duration", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property travel_duration_hours() As String
            Get
                Return ResourceManager.GetString("travel_duration_hours", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property travel_flat() As String
            Get
                Return ResourceManager.GetString("travel_flat", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property travel_free_hours() As String
            Get
                Return ResourceManager.GetString("travel_free_hours", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property travel_kilometers() As String
            Get
                Return ResourceManager.GetString("travel_kilometers", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property travel_kilometers_co_driver() As String
            Get
                Return ResourceManager.GetString("travel_kilometers_co_driver", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property travel_kmb() As String
            Get
                Return ResourceManager.GetString("travel_kmb", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property travel_kmf() As String
            Get
                Return ResourceManager.GetString("travel_kmf", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property travel_kmr() As String
            Get
                Return ResourceManager.GetString("travel_kmr", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property travel_lump_sum() As String
            Get
                Return ResourceManager.GetString("travel_lump_sum", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property travel_time() As String
            Get
                Return ResourceManager.GetString("travel_time", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property travel_time_bonus() As String
            Get
                Return ResourceManager.GetString("travel_time_bonus", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property travel_time_effective() As String
            Get
                Return ResourceManager.GetString("travel_time_effective", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property travel_time_flat_rate() As String
            Get
                Return ResourceManager.GetString("travel_time_flat_rate", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property travel_time_lump_sum() As String
            Get
                Return ResourceManager.GetString("travel_time_lump_sum", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property travel_time2() As String
            Get
                Return ResourceManager.GetString("travel_time2", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property travel_type() As String
            Get
                Return ResourceManager.GetString("travel_type", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property traveldate() As String
            Get
                Return ResourceManager.GetString("traveldate", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property travelling_expenses() As String
            Get
                Return ResourceManager.GetString("travelling_expenses", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property travels_by_train() As String
            Get
                Return ResourceManager.GetString("travels_by_train", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property tuesday_shortcut() As String
            Get
                Return ResourceManager.GetString("tuesday_shortcut", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property turnover_tax() As String
            Get
                Return ResourceManager.GetString("turnover_tax", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property turnovers() As String
            Get
                Return ResourceManager.GetString("turnovers", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property two_d_overview_mode() As String
            Get
                Return ResourceManager.GetString("two_d_overview_mode", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property two_weeks_ago() As String
            Get
                Return ResourceManager.GetString("two_weeks_ago", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property [type]() As String
            Get
                Return ResourceManager.GetString("type", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property type_description() As String
            Get
                Return ResourceManager.GetString("type_description", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property type_of_opportunity() As String
            Get
                Return ResourceManager.GetString("type_of_opportunity", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property unallocated() As String
            Get
                Return ResourceManager.GetString("unallocated", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property unassigned_personal_planned() As String
            Get
                Return ResourceManager.GetString("unassigned_personal_planned", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property unassigned_personal_with_statedate() As String
            Get
                Return ResourceManager.GetString("unassigned_personal_with_statedate", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property undetermined() As String
            Get
                Return ResourceManager.GetString("undetermined", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property unexpected_missing_id_at_message_update() As String
            Get
                Return ResourceManager.GetString("unexpected_missing_id_at_message_update", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property uniform_holiday() As String
            Get
                Return ResourceManager.GetString("uniform_holiday", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property unit() As String
            Get
                Return ResourceManager.GetString("unit", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property unit_cost() As String
            Get
                Return ResourceManager.GetString("unit_cost", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property unit_lt() As String
            Get
                Return ResourceManager.GetString("unit_lt", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property unit_piece() As String
            Get
                Return ResourceManager.GetString("unit_piece", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property unit_price() As String
            Get
                Return ResourceManager.GetString("unit_price", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property unit_price_economic_analysis() As String
            Get
                Return ResourceManager.GetString("unit_price_economic_analysis", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property unit_price_net() As String
            Get
                Return ResourceManager.GetString("unit_price_net", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property unknown() As String
            Get
                Return ResourceManager.GetString("unknown", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property unknown_associated_arrival() As String
            Get
                Return ResourceManager.GetString("unknown_associated_arrival", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property unknown_classtype_no_defaults() As String
            Get
                Return ResourceManager.GetString("unknown_classtype_no_defaults", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property unknown_contact() As String
            Get
                Return ResourceManager.GetString("unknown_contact", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property unknown_first_case_upper() As String
            Get
                Return ResourceManager.GetString("unknown_first_case_upper", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property unknown_in_brakets() As String
            Get
                Return ResourceManager.GetString("unknown_in_brakets", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property unknown_inputtype_not_implemented() As String
            Get
                Return ResourceManager.GetString("unknown_inputtype_not_implemented", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property unknown_license_type() As String
            Get
                Return ResourceManager.GetString("unknown_license_type", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property unknown_mandate_state() As String
            Get
                Return ResourceManager.GetString("unknown_mandate_state", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property unknown_module() As String
            Get
                Return ResourceManager.GetString("unknown_module", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property unknown_name() As String
            Get
                Return ResourceManager.GetString("unknown_name", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property unknown_node_in_template_warning() As String
            Get
                Return ResourceManager.GetString("unknown_node_in_template_warning", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property unknown_node_in_template_warning_title() As String
            Get
                Return ResourceManager.GetString("unknown_node_in_template_warning_title", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property unknown_objecct_type() As String
            Get
                Return ResourceManager.GetString("unknown_objecct_type", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property unknown_p() As String
            Get
                Return ResourceManager.GetString("unknown_p", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property unknown_planning() As String
            Get
                Return ResourceManager.GetString("unknown_planning", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property unknown_shift() As String
            Get
                Return ResourceManager.GetString("unknown_shift", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property unknown_status() As String
            Get
                Return ResourceManager.GetString("unknown_status", resourceCulture)
            End Get
        End Property

    End Class
End Namespace
