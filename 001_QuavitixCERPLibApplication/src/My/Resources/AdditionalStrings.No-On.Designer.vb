Option Strict On
Option Explicit On

Namespace My.Resources

    Partial Public Class AdditionalStrings

        Public Shared ReadOnly Property no_location_for_distance_determination() As String
            Get
                Return ResourceManager.GetString("no_location_for_distance_determination", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_location_postal_available() As String
            Get
                Return ResourceManager.GetString("no_location_postal_available", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_location_upper_case() As String
            Get
                Return ResourceManager.GetString("no_location_upper_case", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_mail_address() As String
            Get
                Return ResourceManager.GetString("no_mail_address", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_matches_available() As String
            Get
                Return ResourceManager.GetString("no_matches_available", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_medical_examinations_specified() As String
            Get
                Return ResourceManager.GetString("no_medical_examinations_specified", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_nace_code_available() As String
            Get
                Return ResourceManager.GetString("no_nace_code_available", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_name() As String
            Get
                Return ResourceManager.GetString("no_name", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_name_with_brakets() As String
            Get
                Return ResourceManager.GetString("no_name_with_brakets", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_new_password_is_generated_for_the_user_However_if_the_user_does_not_have_an_account_yet_a_password_is_generated() As String
            Get
                Return ResourceManager.GetString("no_new_password_is_generated_for_the_user_However_if_the_user_does_not_have_an_accou" & _
                        "nt_yet_a_password_is_generated", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_number() As String
            Get
                Return ResourceManager.GetString("no_number", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_number_brackets() As String
            Get
                Return ResourceManager.GetString("no_number_brackets", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_objects_in_this_view() As String
            Get
                Return ResourceManager.GetString("no_objects_in_this_view", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_occupation_description() As String
            Get
                Return ResourceManager.GetString("no_occupation_description", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_order_in_brackets() As String
            Get
                Return ResourceManager.GetString("no_order_in_brackets", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_order_number() As String
            Get
                Return ResourceManager.GetString("no_order_number", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_output_on_information_document() As String
            Get
                Return ResourceManager.GetString("no_output_on_information_document", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_own_companies_available() As String
            Get
                Return ResourceManager.GetString("no_own_companies_available", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_parameter_in_brackets() As String
            Get
                Return ResourceManager.GetString("no_parameter_in_brackets", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_parent_account() As String
            Get
                Return ResourceManager.GetString("no_parent_account", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_part_description() As String
            Get
                Return ResourceManager.GetString("no_part_description", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_part_number() As String
            Get
                Return ResourceManager.GetString("no_part_number", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_path_to_file_storage_found_check_registry_settings() As String
            Get
                Return ResourceManager.GetString("no_path_to_file_storage_found_check_registry_settings", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_performance_data() As String
            Get
                Return ResourceManager.GetString("no_performance_data", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_person() As String
            Get
                Return ResourceManager.GetString("no_person", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_person_assigned() As String
            Get
                Return ResourceManager.GetString("no_person_assigned", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_person_selected() As String
            Get
                Return ResourceManager.GetString("no_person_selected", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_persons_found() As String
            Get
                Return ResourceManager.GetString("no_persons_found", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_phone_number_available() As String
            Get
                Return ResourceManager.GetString("no_phone_number_available", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_precautionary_examination_description() As String
            Get
                Return ResourceManager.GetString("no_precautionary_examination_description", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_preview_available() As String
            Get
                Return ResourceManager.GetString("no_preview_available", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_preview_can_be_displayed_for_the_selected_detail_level() As String
            Get
                Return ResourceManager.GetString("no_preview_can_be_displayed_for_the_selected_detail_level", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_price_list_for_customer() As String
            Get
                Return ResourceManager.GetString("no_price_list_for_customer", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_printable_elements_available_for_this_object() As String
            Get
                Return ResourceManager.GetString("no_printable_elements_available_for_this_object", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_product_assigned() As String
            Get
                Return ResourceManager.GetString("no_product_assigned", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_profile_selected() As String
            Get
                Return ResourceManager.GetString("no_profile_selected", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_program_found_for_converting_xsl_fo_file_check_settings() As String
            Get
                Return ResourceManager.GetString("no_program_found_for_converting_xsl_fo_file_check_settings", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_protection_equipment() As String
            Get
                Return ResourceManager.GetString("no_protection_equipment", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_qualification_profile_was_selected_document_will_be_incomplete() As String
            Get
                Return ResourceManager.GetString("no_qualification_profile_was_selected_document_will_be_incomplete", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_qualification_templates() As String
            Get
                Return ResourceManager.GetString("no_qualification_templates", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_rating_id() As String
            Get
                Return ResourceManager.GetString("no_rating_id", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property No_Receipts_for_sending_available() As String
            Get
                Return ResourceManager.GetString("No_Receipts_for_sending_available", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property No_Receipts_for_sending_postal_available() As String
            Get
                Return ResourceManager.GetString("No_Receipts_for_sending_postal_available", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_receipts_where_created_for_this_invoice() As String
            Get
                Return ResourceManager.GetString("no_receipts_where_created_for_this_invoice", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_recipient_address_available() As String
            Get
                Return ResourceManager.GetString("no_recipient_address_available", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_recipient_available() As String
            Get
                Return ResourceManager.GetString("no_recipient_available", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_report_found_for_order_day_text() As String
            Get
                Return ResourceManager.GetString("no_report_found_for_order_day_text", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_report_found_for_order_day_title() As String
            Get
                Return ResourceManager.GetString("no_report_found_for_order_day_title", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_return_journey_planned() As String
            Get
                Return ResourceManager.GetString("no_return_journey_planned", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_return_necessary() As String
            Get
                Return ResourceManager.GetString("no_return_necessary", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_revision_available() As String
            Get
                Return ResourceManager.GetString("no_revision_available", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_revison_selected() As String
            Get
                Return ResourceManager.GetString("no_revison_selected", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_risk_description() As String
            Get
                Return ResourceManager.GetString("no_risk_description", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_risk_stated() As String
            Get
                Return ResourceManager.GetString("no_risk_stated", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_route_planning_for_this_entry() As String
            Get
                Return ResourceManager.GetString("no_route_planning_for_this_entry", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_salary() As String
            Get
                Return ResourceManager.GetString("no_salary", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_sales_tax_no_input_tax() As String
            Get
                Return ResourceManager.GetString("no_sales_tax_no_input_tax", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_scanner_configured() As String
            Get
                Return ResourceManager.GetString("no_scanner_configured", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_scanner_path_defined() As String
            Get
                Return ResourceManager.GetString("no_scanner_path_defined", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property No_schedule_for_this_person() As String
            Get
                Return ResourceManager.GetString("No_schedule_for_this_person", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_seperate_travel_back() As String
            Get
                Return ResourceManager.GetString("no_seperate_travel_back", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_shift_schedule() As String
            Get
                Return ResourceManager.GetString("no_shift_schedule", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_source_file_specified() As String
            Get
                Return ResourceManager.GetString("no_source_file_specified", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_specification() As String
            Get
                Return ResourceManager.GetString("no_specification", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_start_date() As String
            Get
                Return ResourceManager.GetString("no_start_date", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_start_date_quote() As String
            Get
                Return ResourceManager.GetString("no_start_date_quote", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_starting_date() As String
            Get
                Return ResourceManager.GetString("no_starting_date", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_stock_position_selected() As String
            Get
                Return ResourceManager.GetString("no_stock_position_selected", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_stock_selected() As String
            Get
                Return ResourceManager.GetString("no_stock_selected", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_sub_companies_exisiting() As String
            Get
                Return ResourceManager.GetString("no_sub_companies_exisiting", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_subject() As String
            Get
                Return ResourceManager.GetString("no_subject", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_sufficient_rights_to_open_details_for_this_contact() As String
            Get
                Return ResourceManager.GetString("no_sufficient_rights_to_open_details_for_this_contact", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_sufficient_rights_to_show_outgoing_invoices() As String
            Get
                Return ResourceManager.GetString("no_sufficient_rights_to_show_outgoing_invoices", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_superordinate_item() As String
            Get
                Return ResourceManager.GetString("no_superordinate_item", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_template_selected() As String
            Get
                Return ResourceManager.GetString("no_template_selected", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_templates_for_qualifications_were_loaded() As String
            Get
                Return ResourceManager.GetString("no_templates_for_qualifications_were_loaded", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_time_tracking_inboxes_configurated() As String
            Get
                Return ResourceManager.GetString("no_time_tracking_inboxes_configurated", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_time_tracking_or_overdue() As String
            Get
                Return ResourceManager.GetString("no_time_tracking_or_overdue", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_title() As String
            Get
                Return ResourceManager.GetString("no_title", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_tracking() As String
            Get
                Return ResourceManager.GetString("no_tracking", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_trainings_available() As String
            Get
                Return ResourceManager.GetString("no_trainings_available", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_upper_case() As String
            Get
                Return ResourceManager.GetString("no_upper_case", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_valid_group_row() As String
            Get
                Return ResourceManager.GetString("no_valid_group_row", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_valid_health_insurance_fund_selected() As String
            Get
                Return ResourceManager.GetString("no_valid_health_insurance_fund_selected", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_valid_tax_office_selected() As String
            Get
                Return ResourceManager.GetString("no_valid_tax_office_selected", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_vendor() As String
            Get
                Return ResourceManager.GetString("no_vendor", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_vendor_name() As String
            Get
                Return ResourceManager.GetString("no_vendor_name", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_vendor_selected() As String
            Get
                Return ResourceManager.GetString("no_vendor_selected", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_warning_selected_document_will_be_incomplete() As String
            Get
                Return ResourceManager.GetString("no_warning_selected_document_will_be_incomplete", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_working_days_were_commited_calculation_of_vacation_may_be_incomplete() As String
            Get
                Return ResourceManager.GetString("no_working_days_were_commited_calculation_of_vacation_may_be_incomplete", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_workplace_description_selected_document_is_incomplete() As String
            Get
                Return ResourceManager.GetString("no_workplace_description_selected_document_is_incomplete", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property no_XML_file_can_be_created_for_this_detailed_display() As String
            Get
                Return ResourceManager.GetString("no_XML_file_can_be_created_for_this_detailed_display", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property non_deductible_guarantee() As String
            Get
                Return ResourceManager.GetString("non_deductible_guarantee", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property non_deductible_ready() As String
            Get
                Return ResourceManager.GetString("non_deductible_ready", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property non_matching_persons_manually_sorted() As String
            Get
                Return ResourceManager.GetString("non_matching_persons_manually_sorted", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property non_tariff_allowance() As String
            Get
                Return ResourceManager.GetString("non_tariff_allowance", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property none() As String
            Get
                Return ResourceManager.GetString("none", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property none_default() As String
            Get
                Return ResourceManager.GetString("none_default", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property none_FU() As String
            Get
                Return ResourceManager.GetString("none_FU", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property none_in_accounting_office() As String
            Get
                Return ResourceManager.GetString("none_in_accounting_office", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property none_upper_case() As String
            Get
                Return ResourceManager.GetString("none_upper_case", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property normal() As String
            Get
                Return ResourceManager.GetString("normal", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property not_accountable() As String
            Get
                Return ResourceManager.GetString("not_accountable", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property not_accounted() As String
            Get
                Return ResourceManager.GetString("not_accounted", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property not_active() As String
            Get
                Return ResourceManager.GetString("not_active", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property not_all_contacts_can_be_removed() As String
            Get
                Return ResourceManager.GetString("not_all_contacts_can_be_removed", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property not_all_created_invoices_could_be_transferred_directly_to_accounting() As String
            Get
                Return ResourceManager.GetString("not_all_created_invoices_could_be_transferred_directly_to_accounting", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property not_all_data_imported() As String
            Get
                Return ResourceManager.GetString("not_all_data_imported", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property not_all_valuelists_could_be_loaded() As String
            Get
                Return ResourceManager.GetString("not_all_valuelists_could_be_loaded", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property not_any() As String
            Get
                Return ResourceManager.GetString("not_any", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property not_assigned() As String
            Get
                Return ResourceManager.GetString("not_assigned", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property not_available() As String
            Get
                Return ResourceManager.GetString("not_available", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property not_available1() As String
            Get
                Return ResourceManager.GetString("not_available1", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property not_been_saved() As String
            Get
                Return ResourceManager.GetString("not_been_saved", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property not_connected() As String
            Get
                Return ResourceManager.GetString("not_connected", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property not_determined() As String
            Get
                Return ResourceManager.GetString("not_determined", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property not_due() As String
            Get
                Return ResourceManager.GetString("not_due", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property not_for_objecttype_p_implemented() As String
            Get
                Return ResourceManager.GetString("not_for_objecttype_p_implemented", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property not_in_order() As String
            Get
                Return ResourceManager.GetString("not_in_order", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property not_in_use() As String
            Get
                Return ResourceManager.GetString("not_in_use", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property not_limited() As String
            Get
                Return ResourceManager.GetString("not_limited", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property not_loaded() As String
            Get
                Return ResourceManager.GetString("not_loaded", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property not_necessary() As String
            Get
                Return ResourceManager.GetString("not_necessary", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property not_okay() As String
            Get
                Return ResourceManager.GetString("not_okay", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property not_okay_shortcut() As String
            Get
                Return ResourceManager.GetString("not_okay_shortcut", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property not_planable() As String
            Get
                Return ResourceManager.GetString("not_planable", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property not_planable_person() As String
            Get
                Return ResourceManager.GetString("not_planable_person", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property not_recorded() As String
            Get
                Return ResourceManager.GetString("not_recorded", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property not_registered_on_domain() As String
            Get
                Return ResourceManager.GetString("not_registered_on_domain", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property not_required() As String
            Get
                Return ResourceManager.GetString("not_required", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property not_specified() As String
            Get
                Return ResourceManager.GetString("not_specified", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property not_stated() As String
            Get
                Return ResourceManager.GetString("not_stated", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property not_yet_completed() As String
            Get
                Return ResourceManager.GetString("not_yet_completed", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property NotConnected_Check_for_Version() As String
            Get
                Return ResourceManager.GetString("NotConnected_Check_for_Version", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property NotConnected_Database_not_available() As String
            Get
                Return ResourceManager.GetString("NotConnected_Database_not_available", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property NotConnected_Database_versionsconflict() As String
            Get
                Return ResourceManager.GetString("NotConnected_Database_versionsconflict", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property NotConnected_Server_not_available() As String
            Get
                Return ResourceManager.GetString("NotConnected_Server_not_available", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property note() As String
            Get
                Return ResourceManager.GetString("note", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property note_1() As String
            Get
                Return ResourceManager.GetString("note_1", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property note_2() As String
            Get
                Return ResourceManager.GetString("note_2", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property note_duty_2() As String
            Get
                Return ResourceManager.GetString("note_duty_2", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property note_early_shift() As String
            Get
                Return ResourceManager.GetString("note_early_shift", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property note_late_shift() As String
            Get
                Return ResourceManager.GetString("note_late_shift", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property note_night_shift() As String
            Get
                Return ResourceManager.GetString("note_night_shift", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Note_to_incoming_call() As String
            Get
                Return ResourceManager.GetString("Note_to_incoming_call", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Note_to_outgoing_call() As String
            Get
                Return ResourceManager.GetString("Note_to_outgoing_call", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property note2() As String
            Get
                Return ResourceManager.GetString("note2", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property note3() As String
            Get
                Return ResourceManager.GetString("note3", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property notes() As String
            Get
                Return ResourceManager.GetString("notes", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property notes_duty_1() As String
            Get
                Return ResourceManager.GetString("notes_duty_1", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property notice() As String
            Get
                Return ResourceManager.GetString("notice", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property november() As String
            Get
                Return ResourceManager.GetString("november", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property nr() As String
            Get
                Return ResourceManager.GetString("nr", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property number() As String
            Get
                Return ResourceManager.GetString("number", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property number_jobs() As String
            Get
                Return ResourceManager.GetString("number_jobs", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property number_length() As String
            Get
                Return ResourceManager.GetString("number_length", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Number_prefix_copy() As String
            Get
                Return ResourceManager.GetString("Number_prefix_copy", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property object_description_job() As String
            Get
                Return ResourceManager.GetString("object_description_job", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property object_description_opportunity() As String
            Get
                Return ResourceManager.GetString("object_description_opportunity", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property object_description_report() As String
            Get
                Return ResourceManager.GetString("object_description_report", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property object_does_not_have_an_attachment() As String
            Get
                Return ResourceManager.GetString("object_does_not_have_an_attachment", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property object_file_storage_scope_job() As String
            Get
                Return ResourceManager.GetString("object_file_storage_scope_job", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property object_file_storage_scope_offer() As String
            Get
                Return ResourceManager.GetString("object_file_storage_scope_offer", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property object_filestorage_scope_opportunity() As String
            Get
                Return ResourceManager.GetString("object_filestorage_scope_opportunity", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property object_filestorage_scope_report() As String
            Get
                Return ResourceManager.GetString("object_filestorage_scope_report", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property object_filestorage_scope_working_material() As String
            Get
                Return ResourceManager.GetString("object_filestorage_scope_working_material", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property object_for_an_existing_article_group_was_created() As String
            Get
                Return ResourceManager.GetString("object_for_an_existing_article_group_was_created", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property object_for_new_article_group_was_created() As String
            Get
                Return ResourceManager.GetString("object_for_new_article_group_was_created", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property object_is_still_open_please_close_the_object_before_deleting_it() As String
            Get
                Return ResourceManager.GetString("object_is_still_open_please_close_the_object_before_deleting_it", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property object_job_registry_key_name() As String
            Get
                Return ResourceManager.GetString("object_job_registry_key_name", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property object_location() As String
            Get
                Return ResourceManager.GetString("object_location", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property object_name() As String
            Get
                Return ResourceManager.GetString("object_name", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property object_opportunity_registry_key_name() As String
            Get
                Return ResourceManager.GetString("object_opportunity_registry_key_name", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property object_reports_regsitry_key_name() As String
            Get
                Return ResourceManager.GetString("object_reports_regsitry_key_name", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property object_status() As String
            Get
                Return ResourceManager.GetString("object_status", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property object_string() As String
            Get
                Return ResourceManager.GetString("object_string", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property object_type() As String
            Get
                Return ResourceManager.GetString("object_type", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property object_type_job() As String
            Get
                Return ResourceManager.GetString("object_type_job", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property object_type_material() As String
            Get
                Return ResourceManager.GetString("object_type_material", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property object_type_name_opportunity() As String
            Get
                Return ResourceManager.GetString("object_type_name_opportunity", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property object_type_name_working_material() As String
            Get
                Return ResourceManager.GetString("object_type_name_working_material", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property object_type_offer_desciption() As String
            Get
                Return ResourceManager.GetString("object_type_offer_desciption", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property object_type_offer_registry_key_name() As String
            Get
                Return ResourceManager.GetString("object_type_offer_registry_key_name", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property object_type_opportunity() As String
            Get
                Return ResourceManager.GetString("object_type_opportunity", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property object_type_report() As String
            Get
                Return ResourceManager.GetString("object_type_report", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property object_was_created_by() As String
            Get
                Return ResourceManager.GetString("object_was_created_by", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property object_window() As String
            Get
                Return ResourceManager.GetString("object_window", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property object_window_auto_match_monitor_size() As String
            Get
                Return ResourceManager.GetString("object_window_auto_match_monitor_size", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property object_window_was_closed() As String
            Get
                Return ResourceManager.GetString("object_window_was_closed", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property object_with_type_p_cannot_be_opened() As String
            Get
                Return ResourceManager.GetString("object_with_type_p_cannot_be_opened", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property object_working_material_registry_key_name() As String
            Get
                Return ResourceManager.GetString("object_working_material_registry_key_name", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property objects() As String
            Get
                Return ResourceManager.GetString("objects", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property objecttype_not_supported() As String
            Get
                Return ResourceManager.GetString("objecttype_not_supported", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property occupation() As String
            Get
                Return ResourceManager.GetString("occupation", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property occupation_description() As String
            Get
                Return ResourceManager.GetString("occupation_description", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property occupation_key() As String
            Get
                Return ResourceManager.GetString("occupation_key", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property occupied() As String
            Get
                Return ResourceManager.GetString("occupied", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property october() As String
            Get
                Return ResourceManager.GetString("october", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property off_order() As String
            Get
                Return ResourceManager.GetString("off_order", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property offer() As String
            Get
                Return ResourceManager.GetString("offer", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property offer_and_job_settings() As String
            Get
                Return ResourceManager.GetString("offer_and_job_settings", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property offer_details_for_this_p() As String
            Get
                Return ResourceManager.GetString("offer_details_for_this_p", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property offer_from() As String
            Get
                Return ResourceManager.GetString("offer_from", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property offer_job_assistent() As String
            Get
                Return ResourceManager.GetString("offer_job_assistent", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property offer_job_template() As String
            Get
                Return ResourceManager.GetString("offer_job_template", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property offer_number() As String
            Get
                Return ResourceManager.GetString("offer_number", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property offer_will_created_on_the_following_template() As String
            Get
                Return ResourceManager.GetString("offer_will_created_on_the_following_template", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property offer_without_offer_number() As String
            Get
                Return ResourceManager.GetString("offer_without_offer_number", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property offers() As String
            Get
                Return ResourceManager.GetString("offers", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Offline() As String
            Get
                Return ResourceManager.GetString("Offline", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property offline1() As String
            Get
                Return ResourceManager.GetString("offline1", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ok() As String
            Get
                Return ResourceManager.GetString("ok", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property okay() As String
            Get
                Return ResourceManager.GetString("okay", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property okay_not_okay_count_is_wrong() As String
            Get
                Return ResourceManager.GetString("okay_not_okay_count_is_wrong", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property okay_not_okay_count_of_not_ok_not_equal_reworked_plus_locked() As String
            Get
                Return ResourceManager.GetString("okay_not_okay_count_of_not_ok_not_equal_reworked_plus_locked", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property okay_not_okay_count_reworked_not_matching_reworked_ok() As String
            Get
                Return ResourceManager.GetString("okay_not_okay_count_reworked_not_matching_reworked_ok", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property okay_not_okay_count_reworked_plus_locked_not_ok() As String
            Get
                Return ResourceManager.GetString("okay_not_okay_count_reworked_plus_locked_not_ok", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property okay_shortcut() As String
            Get
                Return ResourceManager.GetString("okay_shortcut", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property older() As String
            Get
                Return ResourceManager.GetString("older", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property on_site_contact() As String
            Get
                Return ResourceManager.GetString("on_site_contact", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property once() As String
            Get
                Return ResourceManager.GetString("once", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property one_eight_zero_percent_processed() As String
            Get
                Return ResourceManager.GetString("one_eight_zero_percent_processed", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property one_element_shown() As String
            Get
                Return ResourceManager.GetString("one_element_shown", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property one_employee_applicant_was_found() As String
            Get
                Return ResourceManager.GetString("one_employee_applicant_was_found", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property one_four_zero_percent_processed() As String
            Get
                Return ResourceManager.GetString("one_four_zero_percent_processed", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property one_or_more_invalid_emails_or_mobile_numbers() As String
            Get
                Return ResourceManager.GetString("one_or_more_invalid_emails_or_mobile_numbers", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property one_or_more_invalid_emails_or_mobile_numbers_title() As String
            Get
                Return ResourceManager.GetString("one_or_more_invalid_emails_or_mobile_numbers_title", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property one_or_more_invoices_could_not_be_created_Either_the_invoices_do_not_contain_any_values_or_they_could_not_be_transferred_to_the_database_Please_check_whether_all_the_invoices_you_require_are_available_and_have_been_included_in_the_list_of_open_invoices() As String
            Get
                Return ResourceManager.GetString("one_or_more_invoices_could_not_be_created_Either_the_invoices_do_not_contain_any_valu" & _
                        "es_or_they_could_not_be_transferred_to_the_database_Please_check_whether_all_th" & _
                        "e_invoices_you_require_are_available_and_have_been_included_in_the_list_of_open" & _
                        "_invoices", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property one_or_more_pdf_documents_have_already_been_created_for_this_settlement() As String
            Get
                Return ResourceManager.GetString("one_or_more_pdf_documents_have_already_been_created_for_this_settlement", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property one_or_more_persons_have_invalid_time_data_text() As String
            Get
                Return ResourceManager.GetString("one_or_more_persons_have_invalid_time_data_text", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property one_or_more_positions_without_account_invoice_can_not_be_accounted() As String
            Get
                Return ResourceManager.GetString("one_or_more_positions_without_account_invoice_can_not_be_accounted", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
