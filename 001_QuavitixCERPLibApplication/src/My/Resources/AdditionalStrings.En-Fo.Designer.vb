Namespace My.Resources
    
    Partial Public Class AdditionalStrings
        
        Public Shared ReadOnly Property enterings() As String
            Get
                Return ResourceManager.GetString("enterings", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property entry() As String
            Get
                Return ResourceManager.GetString("entry", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property entry_date() As String
            Get
                Return ResourceManager.GetString("entry_date", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property entry_type() As String
            Get
                Return ResourceManager.GetString("entry_type", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property ep_capped() As String
            Get
                Return ResourceManager.GetString("ep_capped", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property equal_pay_lifting() As String
            Get
                Return ResourceManager.GetString("equal_pay_lifting", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property equal_pay_type() As String
            Get
                Return ResourceManager.GetString("equal_pay_type", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property equal_pay_value() As String
            Get
                Return ResourceManager.GetString("equal_pay_value", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property equals_p_per_month_p_per_year() As String
            Get
                Return ResourceManager.GetString("equals_p_per_month_p_per_year", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property equals_string() As String
            Get
                Return ResourceManager.GetString("equals_string", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property equals_to_p_per_month() As String
            Get
                Return ResourceManager.GetString("equals_to_p_per_month", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property equals_to_p_per_year() As String
            Get
                Return ResourceManager.GetString("equals_to_p_per_year", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property erp_part() As String
            Get
                Return ResourceManager.GetString("erp_part", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property erp_solution_for_your_company() As String
            Get
                Return ResourceManager.GetString("erp_solution_for_your_company", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property error_at_converting_xsl_fo_file_topdf_conversion_failed() As String
            Get
                Return ResourceManager.GetString("error_at_converting_xsl_fo_file_topdf_conversion_failed", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property error_at_creating_contract_as_pdf_file() As String
            Get
                Return ResourceManager.GetString("error_at_creating_contract_as_pdf_file", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property error_at_creating_invoice_cancellation() As String
            Get
                Return ResourceManager.GetString("error_at_creating_invoice_cancellation", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property error_at_creating_pdf_file_could_not_create_pdf_or_move_to_target_path() As String
            Get
                Return ResourceManager.GetString("error_at_creating_pdf_file_could_not_create_pdf_or_move_to_target_path", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property error_at_saving_xml_to_temporary_path() As String
            Get
                Return ResourceManager.GetString("error_at_saving_xml_to_temporary_path", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property error_at_saving_xml_to_temporary_path_ea_error() As String
            Get
                Return ResourceManager.GetString("error_at_saving_xml_to_temporary_path_ea_error", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property error_at_transforming_to_xml() As String
            Get
                Return ResourceManager.GetString("error_at_transforming_to_xml", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property error_at_transforming_xml_file_from_template() As String
            Get
                Return ResourceManager.GetString("error_at_transforming_xml_file_from_template", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property error_description() As String
            Get
                Return ResourceManager.GetString("error_description", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property error_description1() As String
            Get
                Return ResourceManager.GetString("error_description1", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property error_detail() As String
            Get
                Return ResourceManager.GetString("error_detail", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property error_distribution() As String
            Get
                Return ResourceManager.GetString("error_distribution", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property error_in_folder_configuration_no_standard_folder_found_text() As String
            Get
                Return ResourceManager.GetString("error_in_folder_configuration_no_standard_folder_found_text", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property error_in_folder_configuration_no_standard_folder_found_title() As String
            Get
                Return ResourceManager.GetString("error_in_folder_configuration_no_standard_folder_found_title", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property error_list_excel_export() As String
            Get
                Return ResourceManager.GetString("error_list_excel_export", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property error_occurred_when_sending_feedback_information() As String
            Get
                Return ResourceManager.GetString("error_occurred_when_sending_feedback_information", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property error_occurred_while_uploading_the_data() As String
            Get
                Return ResourceManager.GetString("error_occurred_while_uploading_the_data", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property error_on_creating_shift_plan_data_text() As String
            Get
                Return ResourceManager.GetString("error_on_creating_shift_plan_data_text", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property error_on_creating_shift_plan_data_title() As String
            Get
                Return ResourceManager.GetString("error_on_creating_shift_plan_data_title", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property error_on_dispocalc_startup() As String
            Get
                Return ResourceManager.GetString("error_on_dispocalc_startup", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property error_on_filling_shift_plan_template_text() As String
            Get
                Return ResourceManager.GetString("error_on_filling_shift_plan_template_text", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property error_on_inserting_file() As String
            Get
                Return ResourceManager.GetString("error_on_inserting_file", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property error_string() As String
            Get
                Return ResourceManager.GetString("error_string", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property error_string1() As String
            Get
                Return ResourceManager.GetString("error_string1", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property errors_to_follow_up() As String
            Get
                Return ResourceManager.GetString("errors_to_follow_up", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property escalation_settings() As String
            Get
                Return ResourceManager.GetString("escalation_settings", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property establish_connection() As String
            Get
                Return ResourceManager.GetString("establish_connection", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property establishing_connection() As String
            Get
                Return ResourceManager.GetString("establishing_connection", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property EstablishingConnection() As String
            Get
                Return ResourceManager.GetString("EstablishingConnection", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property estimated_date() As String
            Get
                Return ResourceManager.GetString("estimated_date", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property estimated_till() As String
            Get
                Return ResourceManager.GetString("estimated_till", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property event_description() As String
            Get
                Return ResourceManager.GetString("event_description", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property event_description1() As String
            Get
                Return ResourceManager.GetString("event_description1", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property event_display() As String
            Get
                Return ResourceManager.GetString("event_display", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property event_source() As String
            Get
                Return ResourceManager.GetString("event_source", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property event_source1() As String
            Get
                Return ResourceManager.GetString("event_source1", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property event_text() As String
            Get
                Return ResourceManager.GetString("event_text", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property event_text1() As String
            Get
                Return ResourceManager.GetString("event_text1", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property eventlog() As String
            Get
                Return ResourceManager.GetString("eventlog", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property examination_date() As String
            Get
                Return ResourceManager.GetString("examination_date", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property examination_period() As String
            Get
                Return ResourceManager.GetString("examination_period", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property excel_document_file_types() As String
            Get
                Return ResourceManager.GetString("excel_document_file_types", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property excel_export_done_do_you_want_to_open_file() As String
            Get
                Return ResourceManager.GetString("excel_export_done_do_you_want_to_open_file", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property excel_export_was_executed() As String
            Get
                Return ResourceManager.GetString("excel_export_was_executed", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property excel_only_document_file_type() As String
            Get
                Return ResourceManager.GetString("excel_only_document_file_type", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property excel_wage_table_pivoted() As String
            Get
                Return ResourceManager.GetString("excel_wage_table_pivoted", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Excel_worksheet() As String
            Get
                Return ResourceManager.GetString("Excel_worksheet", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property execute() As String
            Get
                Return ResourceManager.GetString("execute", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property executing() As String
            Get
                Return ResourceManager.GetString("executing", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property execution_time() As String
            Get
                Return ResourceManager.GetString("execution_time", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property exisiting_addresses_will_not_be_changed() As String
            Get
                Return ResourceManager.GetString("exisiting_addresses_will_not_be_changed", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Expected_profit_margin() As String
            Get
                Return ResourceManager.GetString("Expected_profit_margin", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property expected_revenue() As String
            Get
                Return ResourceManager.GetString("expected_revenue", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property expected_sales() As String
            Get
                Return ResourceManager.GetString("expected_sales", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property expenses() As String
            Get
                Return ResourceManager.GetString("expenses", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property expenses_accommodation() As String
            Get
                Return ResourceManager.GetString("expenses_accommodation", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property expenses_per_day_and_employee() As String
            Get
                Return ResourceManager.GetString("expenses_per_day_and_employee", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property expenses1() As String
            Get
                Return ResourceManager.GetString("expenses1", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property expert_settings_warning() As String
            Get
                Return ResourceManager.GetString("expert_settings_warning", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property expiration_date() As String
            Get
                Return ResourceManager.GetString("expiration_date", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property expired() As String
            Get
                Return ResourceManager.GetString("expired", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property expired_FL() As String
            Get
                Return ResourceManager.GetString("expired_FL", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property expires() As String
            Get
                Return ResourceManager.GetString("expires", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property expires_in_twenty_days() As String
            Get
                Return ResourceManager.GetString("expires_in_twenty_days", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property explanations() As String
            Get
                Return ResourceManager.GetString("explanations", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property export() As String
            Get
                Return ResourceManager.GetString("export", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property export_successfull_want_to_open() As String
            Get
                Return ResourceManager.GetString("export_successfull_want_to_open", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property export_to_excel() As String
            Get
                Return ResourceManager.GetString("export_to_excel", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property export_to_excel1() As String
            Get
                Return ResourceManager.GetString("export_to_excel1", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property export_to_microsoft_excel() As String
            Get
                Return ResourceManager.GetString("export_to_microsoft_excel", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property exporting_to_the_excel_workbook() As String
            Get
                Return ResourceManager.GetString("exporting_to_the_excel_workbook", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property extended_view() As String
            Get
                Return ResourceManager.GetString("extended_view", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property external() As String
            Get
                Return ResourceManager.GetString("external", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property external_agency_staff() As String
            Get
                Return ResourceManager.GetString("external_agency_staff", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property external_cost() As String
            Get
                Return ResourceManager.GetString("external_cost", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property external_employees() As String
            Get
                Return ResourceManager.GetString("external_employees", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property external_foreign_company() As String
            Get
                Return ResourceManager.GetString("external_foreign_company", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property external_personnel() As String
            Get
                Return ResourceManager.GetString("external_personnel", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property external_subcontractor() As String
            Get
                Return ResourceManager.GetString("external_subcontractor", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property extra_bonus() As String
            Get
                Return ResourceManager.GetString("extra_bonus", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property extra_column() As String
            Get
                Return ResourceManager.GetString("extra_column", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property extra_pay_surcharge() As String
            Get
                Return ResourceManager.GetString("extra_pay_surcharge", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property extra_surcharge() As String
            Get
                Return ResourceManager.GetString("extra_surcharge", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property extra_time_surcharge() As String
            Get
                Return ResourceManager.GetString("extra_time_surcharge", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property extra_time_surcharge_industiral_metal_electro() As String
            Get
                Return ResourceManager.GetString("extra_time_surcharge_industiral_metal_electro", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property eye_check() As String
            Get
                Return ResourceManager.GetString("eye_check", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property eye_test() As String
            Get
                Return ResourceManager.GetString("eye_test", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property f_early_shift_shortcut() As String
            Get
                Return ResourceManager.GetString("f_early_shift_shortcut", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property f_late_shift_shortcut() As String
            Get
                Return ResourceManager.GetString("f_late_shift_shortcut", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property f_night_shift_shortcut() As String
            Get
                Return ResourceManager.GetString("f_night_shift_shortcut", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property fähigkeiten_können_daher_nur_in_die_jeweiligen_Unterkategorien_eingefügt_werden() As String
            Get
                Return ResourceManager.GetString("fähigkeiten_können_daher_nur_in_die_jeweiligen_Unterkategorien_eingefügt_wer" &
                        "den", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Faktor() As String
            Get
                Return ResourceManager.GetString("Faktor", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property family_status() As String
            Get
                Return ResourceManager.GetString("family_status", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property fast_workflow_state_change() As String
            Get
                Return ResourceManager.GetString("fast_workflow_state_change", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property faulty() As String
            Get
                Return ResourceManager.GetString("faulty", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property favorites() As String
            Get
                Return ResourceManager.GetString("favorites", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property fax() As String
            Get
                Return ResourceManager.GetString("fax", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property fax_business() As String
            Get
                Return ResourceManager.GetString("fax_business", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property fax_business_short() As String
            Get
                Return ResourceManager.GetString("fax_business_short", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property fax_central() As String
            Get
                Return ResourceManager.GetString("fax_central", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property fax_group_3() As String
            Get
                Return ResourceManager.GetString("fax_group_3", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property fax_group_4() As String
            Get
                Return ResourceManager.GetString("fax_group_4", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property fax_group3() As String
            Get
                Return ResourceManager.GetString("fax_group3", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property fax_group4() As String
            Get
                Return ResourceManager.GetString("fax_group4", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property fax_office() As String
            Get
                Return ResourceManager.GetString("fax_office", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property fax_private() As String
            Get
                Return ResourceManager.GetString("fax_private", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property february() As String
            Get
                Return ResourceManager.GetString("february", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property female() As String
            Get
                Return ResourceManager.GetString("female", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property female1() As String
            Get
                Return ResourceManager.GetString("female1", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property field() As String
            Get
                Return ResourceManager.GetString("field", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property field_chooser() As String
            Get
                Return ResourceManager.GetString("field_chooser", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property field_data() As String
            Get
                Return ResourceManager.GetString("field_data", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property field_options() As String
            Get
                Return ResourceManager.GetString("field_options", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property fields_should_have_entries_before_object_close() As String
            Get
                Return ResourceManager.GetString("fields_should_have_entries_before_object_close", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property file() As String
            Get
                Return ResourceManager.GetString("file", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property file_attachment() As String
            Get
                Return ResourceManager.GetString("file_attachment", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property file_attachment_could_not_be_attached() As String
            Get
                Return ResourceManager.GetString("file_attachment_could_not_be_attached", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property File_cannot_be_opened() As String
            Get
                Return ResourceManager.GetString("File_cannot_be_opened", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property file_cannot_be_opened1() As String
            Get
                Return ResourceManager.GetString("file_cannot_be_opened1", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property file_chooser_filer_all_images() As String
            Get
                Return ResourceManager.GetString("file_chooser_filer_all_images", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property file_chooser_filter_acpl() As String
            Get
                Return ResourceManager.GetString("file_chooser_filter_acpl", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property file_chooser_filter_all_word_excel() As String
            Get
                Return ResourceManager.GetString("file_chooser_filter_all_word_excel", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property file_chooser_filter_excel() As String
            Get
                Return ResourceManager.GetString("file_chooser_filter_excel", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property file_chooser_filter_excel_all() As String
            Get
                Return ResourceManager.GetString("file_chooser_filter_excel_all", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property file_chooser_filter_executable() As String
            Get
                Return ResourceManager.GetString("file_chooser_filter_executable", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property file_chooser_filter_jobframe_xml() As String
            Get
                Return ResourceManager.GetString("file_chooser_filter_jobframe_xml", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property file_chooser_filter_qualification() As String
            Get
                Return ResourceManager.GetString("file_chooser_filter_qualification", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property file_chooser_filter_sql() As String
            Get
                Return ResourceManager.GetString("file_chooser_filter_sql", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property file_chooser_filter_text_file() As String
            Get
                Return ResourceManager.GetString("file_chooser_filter_text_file", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property file_chooser_filter_word_doc_docx() As String
            Get
                Return ResourceManager.GetString("file_chooser_filter_word_doc_docx", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property file_chooser_filter_word_excel_text() As String
            Get
                Return ResourceManager.GetString("file_chooser_filter_word_excel_text", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property file_filter() As String
            Get
                Return ResourceManager.GetString("file_filter", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property file_name_already_in_use_choose_other_name() As String
            Get
                Return ResourceManager.GetString("file_name_already_in_use_choose_other_name", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property file_picker_filter_all_files() As String
            Get
                Return ResourceManager.GetString("file_picker_filter_all_files", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property file_storage_classical() As String
            Get
                Return ResourceManager.GetString("file_storage_classical", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property File_system_error() As String
            Get
                Return ResourceManager.GetString("File_system_error", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property filter() As String
            Get
                Return ResourceManager.GetString("filter", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property filter_configuration_text() As String
            Get
                Return ResourceManager.GetString("filter_configuration_text", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property final_report() As String
            Get
                Return ResourceManager.GetString("final_report", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property final_warning() As String
            Get
                Return ResourceManager.GetString("final_warning", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property finances() As String
            Get
                Return ResourceManager.GetString("finances", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property finish() As String
            Get
                Return ResourceManager.GetString("finish", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property finish_job() As String
            Get
                Return ResourceManager.GetString("finish_job", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property finish_order() As String
            Get
                Return ResourceManager.GetString("finish_order", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property finish_order_dailog_text() As String
            Get
                Return ResourceManager.GetString("finish_order_dailog_text", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property finish_with_shortcut() As String
            Get
                Return ResourceManager.GetString("finish_with_shortcut", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property finished() As String
            Get
                Return ResourceManager.GetString("finished", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property finished_from_to() As String
            Get
                Return ResourceManager.GetString("finished_from_to", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property finished_jobs() As String
            Get
                Return ResourceManager.GetString("finished_jobs", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property finished_today() As String
            Get
                Return ResourceManager.GetString("finished_today", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property finishing_report() As String
            Get
                Return ResourceManager.GetString("finishing_report", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property first_address() As String
            Get
                Return ResourceManager.GetString("first_address", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property first_issued() As String
            Get
                Return ResourceManager.GetString("first_issued", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property firstname() As String
            Get
                Return ResourceManager.GetString("firstname", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property flag_shortcut() As String
            Get
                Return ResourceManager.GetString("flag_shortcut", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property flag_value() As String
            Get
                Return ResourceManager.GetString("flag_value", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property flags() As String
            Get
                Return ResourceManager.GetString("flags", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property flat() As String
            Get
                Return ResourceManager.GetString("flat", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property flat_rate_service() As String
            Get
                Return ResourceManager.GetString("flat_rate_service", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property flight() As String
            Get
                Return ResourceManager.GetString("flight", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property flight_number() As String
            Get
                Return ResourceManager.GetString("flight_number", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property folder() As String
            Get
                Return ResourceManager.GetString("folder", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Folder_refresh_error_no_database_connection() As String
            Get
                Return ResourceManager.GetString("Folder_refresh_error_no_database_connection", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Folder_refresh_error_no_database_data() As String
            Get
                Return ResourceManager.GetString("Folder_refresh_error_no_database_data", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property FolderCalendar_display_error() As String
            Get
                Return ResourceManager.GetString("FolderCalendar_display_error", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property FolderCalendar_system_appointment_cannot_be_removed() As String
            Get
                Return ResourceManager.GetString("FolderCalendar_system_appointment_cannot_be_removed", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property FolderList_direct_contact() As String
            Get
                Return ResourceManager.GetString("FolderList_direct_contact", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property FolderList_Invoice_Incoming_Errormessage_accountings_already_accounted_or_cancelled() As String
            Get
                Return ResourceManager.GetString("FolderList_Invoice_Incoming_Errormessage_accountings_already_accounted_or_canc" &
                        "elled", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property FolderList_Invoice_Incoming_Errormessage_invoice_opening_failed_no_data_binding() As String
            Get
                Return ResourceManager.GetString("FolderList_Invoice_Incoming_Errormessage_invoice_opening_failed_no_data_binding" &
                        "", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property FolderList_No_elements_were_found() As String
            Get
                Return ResourceManager.GetString("FolderList_No_elements_were_found", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property FolderList_no_preview_available() As String
            Get
                Return ResourceManager.GetString("FolderList_no_preview_available", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property FolderList_open_objects() As String
            Get
                Return ResourceManager.GetString("FolderList_open_objects", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property FolderList_question_move_element_to_trash_single() As String
            Get
                Return ResourceManager.GetString("FolderList_question_move_element_to_trash_single", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property FolderList_question_move_elements_to_trash() As String
            Get
                Return ResourceManager.GetString("FolderList_question_move_elements_to_trash", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property FolderList_question_open_multiple_elements_at_once() As String
            Get
                Return ResourceManager.GetString("FolderList_question_open_multiple_elements_at_once", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property FolderList_reset_list_view() As String
            Get
                Return ResourceManager.GetString("FolderList_reset_list_view", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property FolderList_reset_list_view_2() As String
            Get
                Return ResourceManager.GetString("FolderList_reset_list_view_2", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property FolderList_warning_too_many_opened_objects() As String
            Get
                Return ResourceManager.GetString("FolderList_warning_too_many_opened_objects", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property FolderListAccountingAccounts_question_remove_account() As String
            Get
                Return ResourceManager.GetString("FolderListAccountingAccounts_question_remove_account", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property FolderListAccountingAccounts_show_account_form() As String
            Get
                Return ResourceManager.GetString("FolderListAccountingAccounts_show_account_form", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property FolderListAccountingMinimumpaymanual_create_accounting_from_this_entry() As String
            Get
                Return ResourceManager.GetString("FolderListAccountingMinimumpaymanual_create_accounting_from_this_entry", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property FolderListAccountingMinimumpaymanual_minimum_bonus() As String
            Get
                Return ResourceManager.GetString("FolderListAccountingMinimumpaymanual_minimum_bonus", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property FolderListAccountingReceiptsClients_cancel_invoice() As String
            Get
                Return ResourceManager.GetString("FolderListAccountingReceiptsClients_cancel_invoice", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property FolderListAccountingReceiptsClients_create_overdue_notice_for_invoice_text() As String
            Get
                Return ResourceManager.GetString("FolderListAccountingReceiptsClients_create_overdue_notice_for_invoice_text", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property FolderListAccountingReceiptsClients_create_overdue_notice_for_invoice_title() As String
            Get
                Return ResourceManager.GetString("FolderListAccountingReceiptsClients_create_overdue_notice_for_invoice_title", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property FolderListAccountingReceiptsClients_delete_invoice() As String
            Get
                Return ResourceManager.GetString("FolderListAccountingReceiptsClients_delete_invoice", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property FolderListAccountingReceiptsClients_delete_invoice_warning_text() As String
            Get
                Return ResourceManager.GetString("FolderListAccountingReceiptsClients_delete_invoice_warning_text", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property FolderListAccountingReceiptsClients_delete_invoice_warning_title() As String
            Get
                Return ResourceManager.GetString("FolderListAccountingReceiptsClients_delete_invoice_warning_title", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property FolderListAccountingReceiptsClients_error_cannot_be_deleted() As String
            Get
                Return ResourceManager.GetString("FolderListAccountingReceiptsClients_error_cannot_be_deleted", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property FolderListAccountingReceiptsClients_error_on_invoice_cancellation() As String
            Get
                Return ResourceManager.GetString("FolderListAccountingReceiptsClients_error_on_invoice_cancellation", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property FolderListAccountingReceiptsClients_invoice_already_done_text() As String
            Get
                Return ResourceManager.GetString("FolderListAccountingReceiptsClients_invoice_already_done_text", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property FolderListAccountingReceiptsClients_invoice_deletion_not_possible_payment_exists_text() As String
            Get
                Return ResourceManager.GetString("FolderListAccountingReceiptsClients_invoice_deletion_not_possible_payment_exists" &
                        "_text", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property FolderListAccountingReceiptsClients_invoice_deletion_not_possible_payment_exists_title() As String
            Get
                Return ResourceManager.GetString("FolderListAccountingReceiptsClients_invoice_deletion_not_possible_payment_exists" &
                        "_title", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property FolderListAccountingReceiptsClients_invoice_xml_data() As String
            Get
                Return ResourceManager.GetString("FolderListAccountingReceiptsClients_invoice_xml_data", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property FolderListAccountingReceiptsClients_no_mails_created() As String
            Get
                Return ResourceManager.GetString("FolderListAccountingReceiptsClients_no_mails_created", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property FolderListAccountingReceiptsClients_on_client_open_folder_not_exists_text() As String
            Get
                Return ResourceManager.GetString("FolderListAccountingReceiptsClients_on_client_open_folder_not_exists_text", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property FolderListAccountingReceiptsClients_on_client_open_folder_not_exists_title() As String
            Get
                Return ResourceManager.GetString("FolderListAccountingReceiptsClients_on_client_open_folder_not_exists_title", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property FolderListAccountingReceiptsClients_on_create_overdue_notice_invoice_not_ready_text() As String
            Get
                Return ResourceManager.GetString("FolderListAccountingReceiptsClients_on_create_overdue_notice_invoice_not_ready_t" &
                        "ext", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property FolderListAccountingReceiptsClients_on_create_overdue_notice_invoice_not_ready_title() As String
            Get
                Return ResourceManager.GetString("FolderListAccountingReceiptsClients_on_create_overdue_notice_invoice_not_ready_t" &
                        "itle", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property FolderListAccountingReceiptsClients_on_invoice_cancellation_header() As String
            Get
                Return ResourceManager.GetString("FolderListAccountingReceiptsClients_on_invoice_cancellation_header", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property FolderListAccountingReceiptsClients_on_invoice_cancellation_text() As String
            Get
                Return ResourceManager.GetString("FolderListAccountingReceiptsClients_on_invoice_cancellation_text", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property FolderListAccountingReceiptsClients_warning_cancellation_not_available() As String
            Get
                Return ResourceManager.GetString("FolderListAccountingReceiptsClients_warning_cancellation_not_available", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property FolderListAccountingReceiptsClientsJournal_cant_delete_invoice_payment_exists_text() As String
            Get
                Return ResourceManager.GetString("FolderListAccountingReceiptsClientsJournal_cant_delete_invoice_payment_exists_te" &
                        "xt", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property FolderListAccountingReceiptsClientsJournal_cant_delete_invoice_payment_exists_title() As String
            Get
                Return ResourceManager.GetString("FolderListAccountingReceiptsClientsJournal_cant_delete_invoice_payment_exists_ti" &
                        "tle", resourceCulture)
            End Get
        End Property
        
    End Class
End Namespace
