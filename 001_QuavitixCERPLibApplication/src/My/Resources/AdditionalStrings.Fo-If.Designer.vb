Namespace My.Resources

    Partial Public Class AdditionalStrings

        Public Shared ReadOnly Property FolderListAccountingReceiptsClientsJournal_cant_delete_position_text() As String
            Get
                Return ResourceManager.GetString("FolderListAccountingReceiptsClientsJournal_cant_delete_position_text", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property FolderListAccountingReceiptsClientsJournal_cant_delete_position_title() As String
            Get
                Return ResourceManager.GetString("FolderListAccountingReceiptsClientsJournal_cant_delete_position_title", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property FolderListAccountingReceiptsClientsJournal_delete_booking_position_text() As String
            Get
                Return ResourceManager.GetString("FolderListAccountingReceiptsClientsJournal_delete_booking_position_text", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property FolderListAccountingReceiptsClientsJournal_delete_booking_position_title() As String
            Get
                Return ResourceManager.GetString("FolderListAccountingReceiptsClientsJournal_delete_booking_position_title", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property FolderListAccountingReceiptsClientsJournal_delete_payment_warning_text() As String
            Get
                Return ResourceManager.GetString("FolderListAccountingReceiptsClientsJournal_delete_payment_warning_text", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property FolderListAccountingReceiptsClientsJournal_delete_payment_warning_title() As String
            Get
                Return ResourceManager.GetString("FolderListAccountingReceiptsClientsJournal_delete_payment_warning_title", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property FolderListAccountingReceiptsEmployees_delete_payroll_accounting_text() As String
            Get
                Return ResourceManager.GetString("FolderListAccountingReceiptsEmployees_delete_payroll_accounting_text", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property FolderListAccountingReceiptsEmployees_delete_payroll_accounting_title() As String
            Get
                Return ResourceManager.GetString("FolderListAccountingReceiptsEmployees_delete_payroll_accounting_title", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property FolderListActivities_delete_multiple_activities_confirm_text() As String
            Get
                Return ResourceManager.GetString("FolderListActivities_delete_multiple_activities_confirm_text", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property FolderListActivities_delete_single_activity_confirm_text() As String
            Get
                Return ResourceManager.GetString("FolderListActivities_delete_single_activity_confirm_text", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property FolderListAddressesAll_CreateControls_Ort2() As String
            Get
                Return ResourceManager.GetString("FolderListAddressesAll_CreateControls_Ort2", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property FolderListApplicants_applicant_description() As String
            Get
                Return ResourceManager.GetString("FolderListApplicants_applicant_description", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property FolderListDispoTimeShiftPlans_delete_imported_dataset_text() As String
            Get
                Return ResourceManager.GetString("FolderListDispoTimeShiftPlans_delete_imported_dataset_text", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property FolderListDispoTimeShiftPlans_delete_imported_dataset_title() As String
            Get
                Return ResourceManager.GetString("FolderListDispoTimeShiftPlans_delete_imported_dataset_title", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property FolderListDispoTimeShiftPlans_module_can_not_be_loaded() As String
            Get
                Return ResourceManager.GetString("FolderListDispoTimeShiftPlans_module_can_not_be_loaded", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property FolderListEditable_delete_marked_elements_warning_text() As String
            Get
                Return ResourceManager.GetString("FolderListEditable_delete_marked_elements_warning_text", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property FolderListForeigncompanies_create_company_successor() As String
            Get
                Return ResourceManager.GetString("FolderListForeigncompanies_create_company_successor", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property FolderListForeigncompanies_delete_company_text() As String
            Get
                Return ResourceManager.GetString("FolderListForeigncompanies_delete_company_text", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property FolderListForeigncompanies_delete_company_title() As String
            Get
                Return ResourceManager.GetString("FolderListForeigncompanies_delete_company_title", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property FolderListForeigncompanies_external_company_successor() As String
            Get
                Return ResourceManager.GetString("FolderListForeigncompanies_external_company_successor", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property FolderListForeigncompanies_internal_company_successor() As String
            Get
                Return ResourceManager.GetString("FolderListForeigncompanies_internal_company_successor", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property FolderListInboxApplicants_delete_application_without_import_text() As String
            Get
                Return ResourceManager.GetString("FolderListInboxApplicants_delete_application_without_import_text", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property FolderListInboxApplicants_delete_application_without_import_title() As String
            Get
                Return ResourceManager.GetString("FolderListInboxApplicants_delete_application_without_import_title", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property FolderListRecycler_OpenItems_Papierkorb() As String
            Get
                Return ResourceManager.GetString("FolderListRecycler_OpenItems_Papierkorb", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property follow_areas() As String
            Get
                Return ResourceManager.GetString("follow_areas", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property follow_objects() As String
            Get
                Return ResourceManager.GetString("follow_objects", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property follow_set() As String
            Get
                Return ResourceManager.GetString("follow_set", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property follow_unset() As String
            Get
                Return ResourceManager.GetString("follow_unset", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property followed_by() As String
            Get
                Return ResourceManager.GetString("followed_by", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property followed_elements_mails() As String
            Get
                Return ResourceManager.GetString("followed_elements_mails", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property followed_elements_sms() As String
            Get
                Return ResourceManager.GetString("followed_elements_sms", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Following_clients_dont_have_an_email_address_for_accounting() As String
            Get
                Return ResourceManager.GetString("Following_clients_dont_have_an_email_address_for_accounting", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property following_problems_were_detected_for_this_position() As String
            Get
                Return ResourceManager.GetString("following_problems_were_detected_for_this_position", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property following_sql_servers_were_found_in_the_network_select_the_server_that_will_host_the_database_for() As String
            Get
                Return ResourceManager.GetString("following_sql_servers_were_found_in_the_network_select_the_server_that_will_host_the_database_for", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property for_dunning_rates_please_use_the_dunning_module() As String
            Get
                Return ResourceManager.GetString("for_dunning_rates_please_use_the_dunning_module", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property for_one_user() As String
            Get
                Return ResourceManager.GetString("for_one_user", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property for_single_string() As String
            Get
                Return ResourceManager.GetString("for_single_string", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property for_string() As String
            Get
                Return ResourceManager.GetString("for_string", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property for_the_selected_person_and_period() As String
            Get
                Return ResourceManager.GetString("for_the_selected_person_and_period", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property for_this_accounting_one_or_several_pdf_documents_have_already_been_created_for_this_accounting() As String
            Get
                Return ResourceManager.GetString("for_this_accounting_one_or_several_pdf_documents_have_already_been_created_for_this_accounting", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property for_this_date_range_an_schedule_plan_already_exists() As String
            Get
                Return ResourceManager.GetString("for_this_date_range_an_schedule_plan_already_exists", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property for_this_object_no_pdf_exists() As String
            Get
                Return ResourceManager.GetString("for_this_object_no_pdf_exists", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property for_this_personnel_leasing_job_scheduling_can_only_be_done_in_the_position_list() As String
            Get
                Return ResourceManager.GetString("for_this_personnel_leasing_job_scheduling_can_only_be_done_in_the_position_list", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property force_cancel_reason_on_invoice_correction() As String
            Get
                Return ResourceManager.GetString("force_cancel_reason_on_invoice_correction", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property force_costcenter_in_offer_assistent() As String
            Get
                Return ResourceManager.GetString("force_costcenter_in_offer_assistent", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property force_costcenter_on_assistent() As String
            Get
                Return ResourceManager.GetString("force_costcenter_on_assistent", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property force_costcenter_on_position() As String
            Get
                Return ResourceManager.GetString("force_costcenter_on_position", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property force_customer_on_new_orders() As String
            Get
                Return ResourceManager.GetString("force_customer_on_new_orders", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property force_location_on_new_order() As String
            Get
                Return ResourceManager.GetString("force_location_on_new_order", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property force_office_on_new_orders() As String
            Get
                Return ResourceManager.GetString("force_office_on_new_orders", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property format_vacation_days() As String
            Get
                Return ResourceManager.GetString("format_vacation_days", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property former() As String
            Get
                Return ResourceManager.GetString("former", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property former_employed_finished_last_12_months() As String
            Get
                Return ResourceManager.GetString("former_employed_finished_last_12_months", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property former_employed_finished_last_year_or_earlier() As String
            Get
                Return ResourceManager.GetString("former_employed_finished_last_year_or_earlier", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property former_employees() As String
            Get
                Return ResourceManager.GetString("former_employees", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property former_personnel() As String
            Get
                Return ResourceManager.GetString("former_personnel", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property former_staff() As String
            Get
                Return ResourceManager.GetString("former_staff", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property former_work() As String
            Get
                Return ResourceManager.GetString("former_work", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property forward() As String
            Get
                Return ResourceManager.GetString("forward", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property found_duplicate_company_code_do_you_want_to_save_this_company() As String
            Get
                Return ResourceManager.GetString("found_duplicate_company_code_do_you_want_to_save_this_company", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property found_duplicate_company_number_do_you_want_to_save_this_company() As String
            Get
                Return ResourceManager.GetString("found_duplicate_company_number_do_you_want_to_save_this_company", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property found_items_in() As String
            Get
                Return ResourceManager.GetString("found_items_in", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property framework_agreements_from() As String
            Get
                Return ResourceManager.GetString("framework_agreements_from", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property framework_order_client() As String
            Get
                Return ResourceManager.GetString("framework_order_client", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property framework_order_number() As String
            Get
                Return ResourceManager.GetString("framework_order_number", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property framework_orders_of() As String
            Get
                Return ResourceManager.GetString("framework_orders_of", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property free() As String
            Get
                Return ResourceManager.GetString("free", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property free_employees() As String
            Get
                Return ResourceManager.GetString("free_employees", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property free_km() As String
            Get
                Return ResourceManager.GetString("free_km", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property free_persons() As String
            Get
                Return ResourceManager.GetString("free_persons", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property free_persons_parameter1() As String
            Get
                Return ResourceManager.GetString("free_persons_parameter1", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property free_plannable_persons_brackets() As String
            Get
                Return ResourceManager.GetString("free_plannable_persons_brackets", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property free_workers_to_date() As String
            Get
                Return ResourceManager.GetString("free_workers_to_date", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property friday_short() As String
            Get
                Return ResourceManager.GetString("friday_short", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property friday_shortcut() As String
            Get
                Return ResourceManager.GetString("friday_shortcut", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property fringe_benefits() As String
            Get
                Return ResourceManager.GetString("fringe_benefits", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property [from]() As String
            Get
                Return ResourceManager.GetString("from", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property from_capital_letter() As String
            Get
                Return ResourceManager.GetString("from_capital_letter", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property from_client() As String
            Get
                Return ResourceManager.GetString("from_client", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property from_doublepoint() As String
            Get
                Return ResourceManager.GetString("from_doublepoint", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property from_m() As String
            Get
                Return ResourceManager.GetString("from_m", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property from_n() As String
            Get
                Return ResourceManager.GetString("from_n", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property from_partner() As String
            Get
                Return ResourceManager.GetString("from_partner", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property from_segmentation() As String
            Get
                Return ResourceManager.GetString("from_segmentation", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property from_string() As String
            Get
                Return ResourceManager.GetString("from_string", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property From_vom() As String
            Get
                Return ResourceManager.GetString("From_vom", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property From_von() As String
            Get
                Return ResourceManager.GetString("From_von", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property fsum() As String
            Get
                Return ResourceManager.GetString("fsum", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property FU_no_name() As String
            Get
                Return ResourceManager.GetString("FU_no_name", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property FU_older() As String
            Get
                Return ResourceManager.GetString("FU_older", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property FU_Tomorrow() As String
            Get
                Return ResourceManager.GetString("FU_Tomorrow", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property full_name() As String
            Get
                Return ResourceManager.GetString("full_name", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property full_time() As String
            Get
                Return ResourceManager.GetString("full_time", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property full_time_limited() As String
            Get
                Return ResourceManager.GetString("full_time_limited", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property full_time_unlimited() As String
            Get
                Return ResourceManager.GetString("full_time_unlimited", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property fulltime_limited() As String
            Get
                Return ResourceManager.GetString("fulltime_limited", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property fulltime_unlimited() As String
            Get
                Return ResourceManager.GetString("fulltime_unlimited", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property function_not_available() As String
            Get
                Return ResourceManager.GetString("function_not_available", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property function_not_available_atm() As String
            Get
                Return ResourceManager.GetString("function_not_available_atm", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property future() As String
            Get
                Return ResourceManager.GetString("future", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property future_personnel() As String
            Get
                Return ResourceManager.GetString("future_personnel", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property future_running_finished_jobs_past_Days() As String
            Get
                Return ResourceManager.GetString("future_running_finished_jobs_past_Days", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property future_staff() As String
            Get
                Return ResourceManager.GetString("future_staff", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property gdb() As String
            Get
                Return ResourceManager.GetString("gdb", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property gender() As String
            Get
                Return ResourceManager.GetString("gender", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property general() As String
            Get
                Return ResourceManager.GetString("general", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property general_contact() As String
            Get
                Return ResourceManager.GetString("general_contact", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property general_contract_changes() As String
            Get
                Return ResourceManager.GetString("general_contract_changes", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property general_items() As String
            Get
                Return ResourceManager.GetString("general_items", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property general_loan() As String
            Get
                Return ResourceManager.GetString("general_loan", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property general_report_documentation_processor() As String
            Get
                Return ResourceManager.GetString("general_report_documentation_processor", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property general_string() As String
            Get
                Return ResourceManager.GetString("general_string", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property general_tile() As String
            Get
                Return ResourceManager.GetString("general_tile", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property generate_xml_file() As String
            Get
                Return ResourceManager.GetString("generate_xml_file", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property generic_account_provider() As String
            Get
                Return ResourceManager.GetString("generic_account_provider", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property generic_Interface() As String
            Get
                Return ResourceManager.GetString("generic_Interface", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property genommener_urlaub() As String
            Get
                Return ResourceManager.GetString("genommener_urlaub", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property german() As String
            Get
                Return ResourceManager.GetString("german", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Global_datev_interface_settings() As String
            Get
                Return ResourceManager.GetString("Global_datev_interface_settings", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property global_string() As String
            Get
                Return ResourceManager.GetString("global_string", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property grade() As String
            Get
                Return ResourceManager.GetString("grade", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property grades_one_to_five() As String
            Get
                Return ResourceManager.GetString("grades_one_to_five", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property grand_total() As String
            Get
                Return ResourceManager.GetString("grand_total", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property green() As String
            Get
                Return ResourceManager.GetString("green", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property grid_line_style() As String
            Get
                Return ResourceManager.GetString("grid_line_style", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property grid_lines() As String
            Get
                Return ResourceManager.GetString("grid_lines", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property [group]() As String
            Get
                Return ResourceManager.GetString("group", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property group_by_employees_alphabetical() As String
            Get
                Return ResourceManager.GetString("group_by_employees_alphabetical", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property group_by_employees_relevance() As String
            Get
                Return ResourceManager.GetString("group_by_employees_relevance", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property group_by_jobs_projects() As String
            Get
                Return ResourceManager.GetString("group_by_jobs_projects", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property group_column() As String
            Get
                Return ResourceManager.GetString("group_column", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property group_daily_planning_by() As String
            Get
                Return ResourceManager.GetString("group_daily_planning_by", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property group_type() As String
            Get
                Return ResourceManager.GetString("group_type", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property GUID_of_the_test() As String
            Get
                Return ResourceManager.GetString("GUID_of_the_test", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property hang_up() As String
            Get
                Return ResourceManager.GetString("hang_up", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property has_been_changed_should_the_changes_be_save() As String
            Get
                Return ResourceManager.GetString("has_been_changed_should_the_changes_be_save", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property has_been_started() As String
            Get
                Return ResourceManager.GetString("has_been_started", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property headquarters() As String
            Get
                Return ResourceManager.GetString("headquarters", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property health_examinations() As String
            Get
                Return ResourceManager.GetString("health_examinations", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property health_insurance() As String
            Get
                Return ResourceManager.GetString("health_insurance", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property helpdesk() As String
            Get
                Return ResourceManager.GetString("helpdesk", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property helpdesk_filestorage_scope() As String
            Get
                Return ResourceManager.GetString("helpdesk_filestorage_scope", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property helpdesk_registry_key_name() As String
            Get
                Return ResourceManager.GetString("helpdesk_registry_key_name", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property helpdesk_ticket() As String
            Get
                Return ResourceManager.GetString("helpdesk_ticket", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property helpdesk_ticket_object_type() As String
            Get
                Return ResourceManager.GetString("helpdesk_ticket_object_type", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property hidden_showonce_dailogs_will_be_reset() As String
            Get
                Return ResourceManager.GetString("hidden_showonce_dailogs_will_be_reset", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property hide() As String
            Get
                Return ResourceManager.GetString("hide", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property hide_batch_number_field_on_parts_management() As String
            Get
                Return ResourceManager.GetString("hide_batch_number_field_on_parts_management", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property hide_resigned_personal_from_planning() As String
            Get
                Return ResourceManager.GetString("hide_resigned_personal_from_planning", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property hide_textbox_for_region() As String
            Get
                Return ResourceManager.GetString("hide_textbox_for_region", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property high() As String
            Get
                Return ResourceManager.GetString("high", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property hint() As String
            Get
                Return ResourceManager.GetString("hint", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property holiday() As String
            Get
                Return ResourceManager.GetString("holiday", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property holiday_bonus() As String
            Get
                Return ResourceManager.GetString("holiday_bonus", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property holiday_bonus_rates_over_onehundred_cannot_be_exported() As String
            Get
                Return ResourceManager.GetString("holiday_bonus_rates_over_onehundred_cannot_be_exported", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property holiday_coming_up_post_to() As String
            Get
                Return ResourceManager.GetString("holiday_coming_up_post_to", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property holiday_follows() As String
            Get
                Return ResourceManager.GetString("holiday_follows", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property holiday_post_to() As String
            Get
                Return ResourceManager.GetString("holiday_post_to", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property holiday_String() As String
            Get
                Return ResourceManager.GetString("holiday_String", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property holiday_surcharge() As String
            Get
                Return ResourceManager.GetString("holiday_surcharge", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property holidays() As String
            Get
                Return ResourceManager.GetString("holidays", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property holidays_shortcut() As String
            Get
                Return ResourceManager.GetString("holidays_shortcut", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property hotel() As String
            Get
                Return ResourceManager.GetString("hotel", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property hotel_accommodation() As String
            Get
                Return ResourceManager.GetString("hotel_accommodation", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property hotel_stay() As String
            Get
                Return ResourceManager.GetString("hotel_stay", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property hotel1() As String
            Get
                Return ResourceManager.GetString("hotel1", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property hotels_nights_stay() As String
            Get
                Return ResourceManager.GetString("hotels_nights_stay", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property hour() As String
            Get
                Return ResourceManager.GetString("hour", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property hour_set() As String
            Get
                Return ResourceManager.GetString("hour_set", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property hour_shortcut() As String
            Get
                Return ResourceManager.GetString("hour_shortcut", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property hourly_payout() As String
            Get
                Return ResourceManager.GetString("hourly_payout", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property hourly_rate() As String
            Get
                Return ResourceManager.GetString("hourly_rate", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property hourly_rate_of_staff() As String
            Get
                Return ResourceManager.GetString("hourly_rate_of_staff", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property hourly_rate_of_staff_1() As String
            Get
                Return ResourceManager.GetString("hourly_rate_of_staff_1", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property hourly_rate_of_staff_2() As String
            Get
                Return ResourceManager.GetString("hourly_rate_of_staff_2", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property hourly_rate_per_hour() As String
            Get
                Return ResourceManager.GetString("hourly_rate_per_hour", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property hourly_rate_to_calculate() As String
            Get
                Return ResourceManager.GetString("hourly_rate_to_calculate", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property hourly_wage() As String
            Get
                Return ResourceManager.GetString("hourly_wage", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property hours() As String
            Get
                Return ResourceManager.GetString("hours", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property hours_current() As String
            Get
                Return ResourceManager.GetString("hours_current", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property hours_for_overtime_surcharge() As String
            Get
                Return ResourceManager.GetString("hours_for_overtime_surcharge", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property hours_month() As String
            Get
                Return ResourceManager.GetString("hours_month", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property hours_per_day_for_holiday_reservation() As String
            Get
                Return ResourceManager.GetString("hours_per_day_for_holiday_reservation", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property hours_per_employee() As String
            Get
                Return ResourceManager.GetString("hours_per_employee", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property hours_per_enmployee() As String
            Get
                Return ResourceManager.GetString("hours_per_enmployee", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property hours_remains() As String
            Get
                Return ResourceManager.GetString("hours_remains", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property hours_short_month() As String
            Get
                Return ResourceManager.GetString("hours_short_month", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property hours_shortcut() As String
            Get
                Return ResourceManager.GetString("hours_shortcut", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property hours_support() As String
            Get
                Return ResourceManager.GetString("hours_support", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property hours_target() As String
            Get
                Return ResourceManager.GetString("hours_target", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property hours_total() As String
            Get
                Return ResourceManager.GetString("hours_total", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property hours_worked() As String
            Get
                Return ResourceManager.GetString("hours_worked", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property hrahrb_nr() As String
            Get
                Return ResourceManager.GetString("hrahrb_nr", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property hung_up() As String
            Get
                Return ResourceManager.GetString("hung_up", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property i_do_not_follow_this_object() As String
            Get
                Return ResourceManager.GetString("i_do_not_follow_this_object", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property i_follow_this_object() As String
            Get
                Return ResourceManager.GetString("i_follow_this_object", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property i_follow_this_object_advisor() As String
            Get
                Return ResourceManager.GetString("i_follow_this_object_advisor", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property IBAN() As String
            Get
                Return ResourceManager.GetString("IBAN", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property icon() As String
            Get
                Return ResourceManager.GetString("icon", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property id() As String
            Get
                Return ResourceManager.GetString("id", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property id_card_number() As String
            Get
                Return ResourceManager.GetString("id_card_number", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property identification_document_expires() As String
            Get
                Return ResourceManager.GetString("identification_document_expires", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property identification_document_unitl() As String
            Get
                Return ResourceManager.GetString("identification_document_unitl", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property identified_need() As String
            Get
                Return ResourceManager.GetString("identified_need", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property if_due_not_relevant_dont_escalate() As String
            Get
                Return ResourceManager.GetString("if_due_not_relevant_dont_escalate", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property if_you_remove_this_accounting_the_time_accounting_for_this_person_will_change() As String
            Get
                Return ResourceManager.GetString("if_you_remove_this_accounting_the_time_accounting_for_this_person_will_change", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property if_you_remove_this_entry_all_data_in_the_specified_report_documentation_is_removed_from_the_database_the_affected_parts_and_or_persons_of_this_report_documentation_are_then_considered_as_not_delivered_checked_again_attention_the_last_document_number_used_in_the_corresponding_report_documentation_is_not_reset_by_this_action_so_that_gaps_in_the_corresponding_range_can_occur_when_clearing_settlements() As String
            Get
                Return ResourceManager.GetString("if_you_remove_this_entry_all_data_in_the_specified_report_documentation_is_removed_from_the_database_the_affected_parts_and_or_persons_of_this_report_documentation_are_then_considered_as_not_delivered_checked_again_attention_the_last_document_number_used_in_the_corresponding_report_documentation_is_not_reset_by_this_action_so_that_gaps_in_the_corresponding_range_can_occur_when_clearing_settlements", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property if_you_remove_this_link_this_contact_will_no_longer_be_a_branch_of_p() As String
            Get
                Return ResourceManager.GetString("if_you_remove_this_link_this_contact_will_no_longer_be_a_branch_of_p", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property if_you_remove_this_link_this_contact_will_no_longer_be_a_contact_person_from_p() As String
            Get
                Return ResourceManager.GetString("if_you_remove_this_link_this_contact_will_no_longer_be_a_contact_person_from_p", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property if_you_remove_this_person_it_will_not_be_available_for_this_job_anymore() As String
            Get
                Return ResourceManager.GetString("if_you_remove_this_person_it_will_not_be_available_for_this_job_anymore", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property if_you_remove_this_position_it_will_not_be_available_in_this_revision_anymore() As String
            Get
                Return ResourceManager.GetString("if_you_remove_this_position_it_will_not_be_available_in_this_revision_anymore", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property if_you_remove_this_position_the_billing_position_will_not_be_available_in_this_revision_anymore() As String
            Get
                Return ResourceManager.GetString("if_you_remove_this_position_the_billing_position_will_not_be_available_in_this_revision_anymore", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property if_you_remove_this_position_the_part_will_not_be_available_in_this_revision_anymore() As String
            Get
                Return ResourceManager.GetString("if_you_remove_this_position_the_part_will_not_be_available_in_this_revision_anymore", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property if_you_remove_this_position_the_service_position_will_not_be_available_in_this_revision_anymore() As String
            Get
                Return ResourceManager.GetString("if_you_remove_this_position_the_service_position_will_not_be_available_in_this_revision_anymore", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property if_you_remove_this_position_the_test_instruction_will_not_be_available_in_this_revision_anymore() As String
            Get
                Return ResourceManager.GetString("if_you_remove_this_position_the_test_instruction_will_not_be_available_in_this_revision_anymore", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property if_you_remove_this_position_the_text_position_not_be_available_in_this_revision_anymore() As String
            Get
                Return ResourceManager.GetString("if_you_remove_this_position_the_text_position_not_be_available_in_this_revision_anymore", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
