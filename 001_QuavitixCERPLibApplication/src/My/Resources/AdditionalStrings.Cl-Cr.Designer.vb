Option Strict On
Option Explicit On


Namespace My.Resources
    
    Partial Public Class AdditionalStrings
        
        Public Shared ReadOnly Property client_id() As String
            Get
                Return ResourceManager.GetString("client_id", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property client_invoice() As String
            Get
                Return ResourceManager.GetString("client_invoice", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property client_kunde() As String
            Get
                Return ResourceManager.GetString("client_kunde", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property client_lead() As String
            Get
                Return ResourceManager.GetString("client_lead", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property client_level() As String
            Get
                Return ResourceManager.GetString("client_level", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property client_manager_contact_short() As String
            Get
                Return ResourceManager.GetString("client_manager_contact_short", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property client_mobile() As String
            Get
                Return ResourceManager.GetString("client_mobile", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property client_nr() As String
            Get
                Return ResourceManager.GetString("client_nr", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property client_number() As String
            Get
                Return ResourceManager.GetString("client_number", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property client_parts() As String
            Get
                Return ResourceManager.GetString("client_parts", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property client_received() As String
            Get
                Return ResourceManager.GetString("client_received", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property client_refnr() As String
            Get
                Return ResourceManager.GetString("client_refnr", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property client_request() As String
            Get
                Return ResourceManager.GetString("client_request", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property client_sent() As String
            Get
                Return ResourceManager.GetString("client_sent", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property client_situation() As String
            Get
                Return ResourceManager.GetString("client_situation", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property client_telephone() As String
            Get
                Return ResourceManager.GetString("client_telephone", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property client_time() As String
            Get
                Return ResourceManager.GetString("client_time", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property client_travel() As String
            Get
                Return ResourceManager.GetString("client_travel", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property clientID() As String
            Get
                Return ResourceManager.GetString("clientID", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property close() As String
            Get
                Return ResourceManager.GetString("close", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property close_object() As String
            Get
                Return ResourceManager.GetString("close_object", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property close_report() As String
            Get
                Return ResourceManager.GetString("close_report", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property closed() As String
            Get
                Return ResourceManager.GetString("closed", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property closing_expected() As String
            Get
                Return ResourceManager.GetString("closing_expected", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property co_partner() As String
            Get
                Return ResourceManager.GetString("co_partner", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property co_street() As String
            Get
                Return ResourceManager.GetString("co_street", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property code() As String
            Get
                Return ResourceManager.GetString("code", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property CodeUnit_save_as() As String
            Get
                Return ResourceManager.GetString("CodeUnit_save_as", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property codriver() As String
            Get
                Return ResourceManager.GetString("codriver", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property collective_agreement() As String
            Get
                Return ResourceManager.GetString("collective_agreement", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property collective_agreement_enhanced() As String
            Get
                Return ResourceManager.GetString("collective_agreement_enhanced", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property color() As String
            Get
                Return ResourceManager.GetString("color", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property color_blue() As String
            Get
                Return ResourceManager.GetString("color_blue", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property color_green() As String
            Get
                Return ResourceManager.GetString("color_green", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property color_red() As String
            Get
                Return ResourceManager.GetString("color_red", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property color_settings_are_valid_for_all_schedule_blocks_of_the_corresponding_template() As String
            Get
                Return ResourceManager.GetString("color_settings_are_valid_for_all_schedule_blocks_of_the_corresponding_template", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property column_name() As String
            Get
                Return ResourceManager.GetString("column_name", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property coming_due() As String
            Get
                Return ResourceManager.GetString("coming_due", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property comment() As String
            Get
                Return ResourceManager.GetString("comment", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property comment_on_invoice() As String
            Get
                Return ResourceManager.GetString("comment_on_invoice", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property commercial() As String
            Get
                Return ResourceManager.GetString("commercial", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property common_activity_settings() As String
            Get
                Return ResourceManager.GetString("common_activity_settings", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property common_holiday() As String
            Get
                Return ResourceManager.GetString("common_holiday", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property common_part_for_all_clients() As String
            Get
                Return ResourceManager.GetString("common_part_for_all_clients", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property communication() As String
            Get
                Return ResourceManager.GetString("communication", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property communication_type() As String
            Get
                Return ResourceManager.GetString("communication_type", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property companies() As String
            Get
                Return ResourceManager.GetString("companies", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property company() As String
            Get
                Return ResourceManager.GetString("company", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property company_calendar() As String
            Get
                Return ResourceManager.GetString("company_calendar", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property company_category() As String
            Get
                Return ResourceManager.GetString("company_category", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property company_contact() As String
            Get
                Return ResourceManager.GetString("company_contact", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property company_contact1() As String
            Get
                Return ResourceManager.GetString("company_contact1", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property company_deletion_message_warning_text() As String
            Get
                Return ResourceManager.GetString("company_deletion_message_warning_text", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property company_deletion_message_warning_title() As String
            Get
                Return ResourceManager.GetString("company_deletion_message_warning_title", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property company_discription() As String
            Get
                Return ResourceManager.GetString("company_discription", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property company_email1() As String
            Get
                Return ResourceManager.GetString("company_email1", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property company_email2() As String
            Get
                Return ResourceManager.GetString("company_email2", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property company_form() As String
            Get
                Return ResourceManager.GetString("company_form", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property company_name() As String
            Get
                Return ResourceManager.GetString("company_name", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property company_name1() As String
            Get
                Return ResourceManager.GetString("company_name1", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property company_name2() As String
            Get
                Return ResourceManager.GetString("company_name2", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property company_name3() As String
            Get
                Return ResourceManager.GetString("company_name3", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property company_names() As String
            Get
                Return ResourceManager.GetString("company_names", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property company_vehicle() As String
            Get
                Return ResourceManager.GetString("company_vehicle", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property comparison_base_for_cost_comparison() As String
            Get
                Return ResourceManager.GetString("comparison_base_for_cost_comparison", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property compensation_h() As String
            Get
                Return ResourceManager.GetString("compensation_h", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property complaint_to() As String
            Get
                Return ResourceManager.GetString("complaint_to", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property complete() As String
            Get
                Return ResourceManager.GetString("complete", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property completed() As String
            Get
                Return ResourceManager.GetString("completed", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property concistency_check_result() As String
            Get
                Return ResourceManager.GetString("concistency_check_result", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property conditions() As String
            Get
                Return ResourceManager.GetString("conditions", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property configuration_element() As String
            Get
                Return ResourceManager.GetString("configuration_element", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Connected() As String
            Get
                Return ResourceManager.GetString("Connected", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property connected_call_is_active() As String
            Get
                Return ResourceManager.GetString("connected_call_is_active", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property consistency_check() As String
            Get
                Return ResourceManager.GetString("consistency_check", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property consistency_check_finished() As String
            Get
                Return ResourceManager.GetString("consistency_check_finished", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property consistency_check_is_started() As String
            Get
                Return ResourceManager.GetString("consistency_check_is_started", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property consumables() As String
            Get
                Return ResourceManager.GetString("consumables", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property contact() As String
            Get
                Return ResourceManager.GetString("contact", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property contact_birthday() As String
            Get
                Return ResourceManager.GetString("contact_birthday", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property contact_company() As String
            Get
                Return ResourceManager.GetString("contact_company", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property contact_count() As String
            Get
                Return ResourceManager.GetString("contact_count", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property contact_dispocalc_administrator() As String
            Get
                Return ResourceManager.GetString("contact_dispocalc_administrator", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property contact_email() As String
            Get
                Return ResourceManager.GetString("contact_email", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property contact_for_invoice_receipient_not_found() As String
            Get
                Return ResourceManager.GetString("contact_for_invoice_receipient_not_found", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property contact_mobile() As String
            Get
                Return ResourceManager.GetString("contact_mobile", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property contact_name() As String
            Get
                Return ResourceManager.GetString("contact_name", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property contact_person() As String
            Get
                Return ResourceManager.GetString("contact_person", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property contact_person_2() As String
            Get
                Return ResourceManager.GetString("contact_person_2", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property contact_person_accounting_office() As String
            Get
                Return ResourceManager.GetString("contact_person_accounting_office", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property contact_person_from_p() As String
            Get
                Return ResourceManager.GetString("contact_person_from_p", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property contact_person_on_site() As String
            Get
                Return ResourceManager.GetString("contact_person_on_site", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property contact_phone() As String
            Get
                Return ResourceManager.GetString("contact_phone", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property contact_settings() As String
            Get
                Return ResourceManager.GetString("contact_settings", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property contact_state() As String
            Get
                Return ResourceManager.GetString("contact_state", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property contact_status() As String
            Get
                Return ResourceManager.GetString("contact_status", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property contacts() As String
            Get
                Return ResourceManager.GetString("contacts", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property contains() As String
            Get
                Return ResourceManager.GetString("contains", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property content_type() As String
            Get
                Return ResourceManager.GetString("content_type", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property contents() As String
            Get
                Return ResourceManager.GetString("contents", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property continued_name() As String
            Get
                Return ResourceManager.GetString("continued_name", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property contract() As String
            Get
                Return ResourceManager.GetString("contract", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property contract_closing() As String
            Get
                Return ResourceManager.GetString("contract_closing", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property contract_description() As String
            Get
                Return ResourceManager.GetString("contract_description", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property contract_end_om() As String
            Get
                Return ResourceManager.GetString("contract_end_om", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property contract_ended_by_p() As String
            Get
                Return ResourceManager.GetString("contract_ended_by_p", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property contract_ends_on() As String
            Get
                Return ResourceManager.GetString("contract_ends_on", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property contract_extension() As String
            Get
                Return ResourceManager.GetString("contract_extension", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property contract_for_work() As String
            Get
                Return ResourceManager.GetString("contract_for_work", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property contract_id() As String
            Get
                Return ResourceManager.GetString("contract_id", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property contract_journal() As String
            Get
                Return ResourceManager.GetString("contract_journal", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property contract_management() As String
            Get
                Return ResourceManager.GetString("contract_management", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property contract_model() As String
            Get
                Return ResourceManager.GetString("contract_model", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property contract_note() As String
            Get
                Return ResourceManager.GetString("contract_note", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property contract_notes() As String
            Get
                Return ResourceManager.GetString("contract_notes", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property contract_number() As String
            Get
                Return ResourceManager.GetString("contract_number", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property contract_partner() As String
            Get
                Return ResourceManager.GetString("contract_partner", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property contract_status() As String
            Get
                Return ResourceManager.GetString("contract_status", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property contract_termination() As String
            Get
                Return ResourceManager.GetString("contract_termination", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property contract_termination_on() As String
            Get
                Return ResourceManager.GetString("contract_termination_on", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property contract_type() As String
            Get
                Return ResourceManager.GetString("contract_type", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property contracts() As String
            Get
                Return ResourceManager.GetString("contracts", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property contractual_remark() As String
            Get
                Return ResourceManager.GetString("contractual_remark", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property coordinator() As String
            Get
                Return ResourceManager.GetString("coordinator", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property coordinator_contact_short() As String
            Get
                Return ResourceManager.GetString("coordinator_contact_short", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property copartner_level() As String
            Get
                Return ResourceManager.GetString("copartner_level", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property copartner_mainoffice() As String
            Get
                Return ResourceManager.GetString("copartner_mainoffice", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Copy() As String
            Get
                Return ResourceManager.GetString("Copy", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property copy_error() As String
            Get
                Return ResourceManager.GetString("copy_error", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property copy_job() As String
            Get
                Return ResourceManager.GetString("copy_job", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property copy_job_in_offer() As String
            Get
                Return ResourceManager.GetString("copy_job_in_offer", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property copy_of() As String
            Get
                Return ResourceManager.GetString("copy_of", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property copy_offer() As String
            Get
                Return ResourceManager.GetString("copy_offer", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property copy_to_lower() As String
            Get
                Return ResourceManager.GetString("copy_to_lower", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property core_night() As String
            Get
                Return ResourceManager.GetString("core_night", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property corporation_code() As String
            Get
                Return ResourceManager.GetString("corporation_code", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property correction_date() As String
            Get
                Return ResourceManager.GetString("correction_date", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Correction_info() As String
            Get
                Return ResourceManager.GetString("Correction_info", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property correction_necessary() As String
            Get
                Return ResourceManager.GetString("correction_necessary", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property correction_number() As String
            Get
                Return ResourceManager.GetString("correction_number", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Correction_reason() As String
            Get
                Return ResourceManager.GetString("Correction_reason", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property corrections() As String
            Get
                Return ResourceManager.GetString("corrections", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property cost_carrier_emphasized() As String
            Get
                Return ResourceManager.GetString("cost_carrier_emphasized", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property cost_carrier_emphasized_upper_case() As String
            Get
                Return ResourceManager.GetString("cost_carrier_emphasized_upper_case", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property cost_carrier_number() As String
            Get
                Return ResourceManager.GetString("cost_carrier_number", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property cost_carrier_with_article() As String
            Get
                Return ResourceManager.GetString("cost_carrier_with_article", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property cost_carrier_with_article_upper_case() As String
            Get
                Return ResourceManager.GetString("cost_carrier_with_article_upper_case", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property cost_center() As String
            Get
                Return ResourceManager.GetString("cost_center", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property cost_center_short() As String
            Get
                Return ResourceManager.GetString("cost_center_short", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property cost_centers() As String
            Get
                Return ResourceManager.GetString("cost_centers", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property cost_comparison_cancelled() As String
            Get
                Return ResourceManager.GetString("cost_comparison_cancelled", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property cost_comparison_cancelled_errors_found() As String
            Get
                Return ResourceManager.GetString("cost_comparison_cancelled_errors_found", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property cost_comparison_completed_errors_found() As String
            Get
                Return ResourceManager.GetString("cost_comparison_completed_errors_found", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property cost_comparison_completed_no_errors() As String
            Get
                Return ResourceManager.GetString("cost_comparison_completed_no_errors", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property cost_comparison_wizard() As String
            Get
                Return ResourceManager.GetString("cost_comparison_wizard", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property cost_per_piece() As String
            Get
                Return ResourceManager.GetString("cost_per_piece", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property cost_per_shift() As String
            Get
                Return ResourceManager.GetString("cost_per_shift", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property cost_price() As String
            Get
                Return ResourceManager.GetString("cost_price", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property cost_unit() As String
            Get
                Return ResourceManager.GetString("cost_unit", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Costcenter_used_has_no_valid_vat_key() As String
            Get
                Return ResourceManager.GetString("Costcenter_used_has_no_valid_vat_key", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property costrate() As String
            Get
                Return ResourceManager.GetString("costrate", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property costs() As String
            Get
                Return ResourceManager.GetString("costs", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property costs_paid() As String
            Get
                Return ResourceManager.GetString("costs_paid", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property costs_per_day() As String
            Get
                Return ResourceManager.GetString("costs_per_day", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property costumer_contact_phone() As String
            Get
                Return ResourceManager.GetString("costumer_contact_phone", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property could_not_be_found() As String
            Get
                Return ResourceManager.GetString("could_not_be_found", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property could_not_open_template_file_p() As String
            Get
                Return ResourceManager.GetString("could_not_open_template_file_p", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property could_not_save_to_many_text() As String
            Get
                Return ResourceManager.GetString("could_not_save_to_many_text", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property count() As String
            Get
                Return ResourceManager.GetString("count", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property count_checked() As String
            Get
                Return ResourceManager.GetString("count_checked", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property count_days() As String
            Get
                Return ResourceManager.GetString("count_days", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property count_not_ok() As String
            Get
                Return ResourceManager.GetString("count_not_ok", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property count_of_accounted_persons_through_personnel_accounting() As String
            Get
                Return ResourceManager.GetString("count_of_accounted_persons_through_personnel_accounting", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property count_of_already_accounted_person_of_this_client() As String
            Get
                Return ResourceManager.GetString("count_of_already_accounted_person_of_this_client", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property count_of_involved_persons_in_this_report() As String
            Get
                Return ResourceManager.GetString("count_of_involved_persons_in_this_report", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property count_ok() As String
            Get
                Return ResourceManager.GetString("count_ok", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property count_rejected() As String
            Get
                Return ResourceManager.GetString("count_rejected", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property count_reworked() As String
            Get
                Return ResourceManager.GetString("count_reworked", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property count_reworked_ok() As String
            Get
                Return ResourceManager.GetString("count_reworked_ok", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property count_warn() As String
            Get
                Return ResourceManager.GetString("count_warn", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property countermanded() As String
            Get
                Return ResourceManager.GetString("countermanded", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property country() As String
            Get
                Return ResourceManager.GetString("country", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property country_1() As String
            Get
                Return ResourceManager.GetString("country_1", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property country_2() As String
            Get
                Return ResourceManager.GetString("country_2", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property country_business() As String
            Get
                Return ResourceManager.GetString("country_business", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property country_code() As String
            Get
                Return ResourceManager.GetString("country_code", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property country_state() As String
            Get
                Return ResourceManager.GetString("country_state", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property course_of_working_flexitime() As String
            Get
                Return ResourceManager.GetString("course_of_working_flexitime", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property create_a_job_from_this_offer() As String
            Get
                Return ResourceManager.GetString("create_a_job_from_this_offer", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property create_a_new_company() As String
            Get
                Return ResourceManager.GetString("create_a_new_company", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property create_an_offer_retroactive_for_this_job() As String
            Get
                Return ResourceManager.GetString("create_an_offer_retroactive_for_this_job", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property create_booking() As String
            Get
                Return ResourceManager.GetString("create_booking", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property create_cash_journal() As String
            Get
                Return ResourceManager.GetString("create_cash_journal", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property create_contract_document() As String
            Get
                Return ResourceManager.GetString("create_contract_document", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property create_cv_document() As String
            Get
                Return ResourceManager.GetString("create_cv_document", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property create_delivery_note() As String
            Get
                Return ResourceManager.GetString("create_delivery_note", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property create_document() As String
            Get
                Return ResourceManager.GetString("create_document", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property create_document_error() As String
            Get
                Return ResourceManager.GetString("create_document_error", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property create_document2() As String
            Get
                Return ResourceManager.GetString("create_document2", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property create_email() As String
            Get
                Return ResourceManager.GetString("create_email", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property create_excel_part_list() As String
            Get
                Return ResourceManager.GetString("create_excel_part_list", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property create_final_parts_report() As String
            Get
                Return ResourceManager.GetString("create_final_parts_report", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property create_group() As String
            Get
                Return ResourceManager.GetString("create_group", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property create_interim_final_report() As String
            Get
                Return ResourceManager.GetString("create_interim_final_report", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property create_invoice() As String
            Get
                Return ResourceManager.GetString("create_invoice", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property create_invoice_as_pdf() As String
            Get
                Return ResourceManager.GetString("create_invoice_as_pdf", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property create_job() As String
            Get
                Return ResourceManager.GetString("create_job", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property create_job_confirmation_document() As String
            Get
                Return ResourceManager.GetString("create_job_confirmation_document", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property create_job_from_this_offer() As String
            Get
                Return ResourceManager.GetString("create_job_from_this_offer", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property create_job_from_this_opportunity() As String
            Get
                Return ResourceManager.GetString("create_job_from_this_opportunity", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property create_manual_posting() As String
            Get
                Return ResourceManager.GetString("create_manual_posting", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property create_new_account() As String
            Get
                Return ResourceManager.GetString("create_new_account", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property create_new_accounting_office() As String
            Get
                Return ResourceManager.GetString("create_new_accounting_office", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property create_new_company() As String
            Get
                Return ResourceManager.GetString("create_new_company", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property create_new_contact_person_for_p() As String
            Get
                Return ResourceManager.GetString("create_new_contact_person_for_p", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property create_new_customer() As String
            Get
                Return ResourceManager.GetString("create_new_customer", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property create_new_delivery_note() As String
            Get
                Return ResourceManager.GetString("create_new_delivery_note", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property create_new_filter_from_existing_filter() As String
            Get
                Return ResourceManager.GetString("create_new_filter_from_existing_filter", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property create_new_material_group() As String
            Get
                Return ResourceManager.GetString("create_new_material_group", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property create_new_operation_site() As String
            Get
                Return ResourceManager.GetString("create_new_operation_site", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property create_new_order() As String
            Get
                Return ResourceManager.GetString("create_new_order", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property create_new_person() As String
            Get
                Return ResourceManager.GetString("create_new_person", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property create_new_personal_contact() As String
            Get
                Return ResourceManager.GetString("create_new_personal_contact", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property create_new_report_open_missing_report_from_p_to_p() As String
            Get
                Return ResourceManager.GetString("create_new_report_open_missing_report_from_p_to_p", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property create_new_stock() As String
            Get
                Return ResourceManager.GetString("create_new_stock", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property create_new_stock_item() As String
            Get
                Return ResourceManager.GetString("create_new_stock_item", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property create_new_vendor() As String
            Get
                Return ResourceManager.GetString("create_new_vendor", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property create_new_wage_performance() As String
            Get
                Return ResourceManager.GetString("create_new_wage_performance", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property create_offer() As String
            Get
                Return ResourceManager.GetString("create_offer", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property create_offer_document() As String
            Get
                Return ResourceManager.GetString("create_offer_document", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property create_offer_retroactive() As String
            Get
                Return ResourceManager.GetString("create_offer_retroactive", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property create_order_request_document() As String
            Get
                Return ResourceManager.GetString("create_order_request_document", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property create_own_company() As String
            Get
                Return ResourceManager.GetString("create_own_company", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property create_parts_interim_report() As String
            Get
                Return ResourceManager.GetString("create_parts_interim_report", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property create_pdf() As String
            Get
                Return ResourceManager.GetString("create_pdf", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property create_pdf_record() As String
            Get
                Return ResourceManager.GetString("create_pdf_record", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property create_performance_block() As String
            Get
                Return ResourceManager.GetString("create_performance_block", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Create_Receipt_of_the_following_type_for_postal_sending() As String
            Get
                Return ResourceManager.GetString("Create_Receipt_of_the_following_type_for_postal_sending", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Create_Receipt_of_the_following_type_for_sending() As String
            Get
                Return ResourceManager.GetString("Create_Receipt_of_the_following_type_for_sending", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property create_reminder_document() As String
            Get
                Return ResourceManager.GetString("create_reminder_document", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property create_report() As String
            Get
                Return ResourceManager.GetString("create_report", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property create_report_for_future_day_text() As String
            Get
                Return ResourceManager.GetString("create_report_for_future_day_text", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property create_report_for_order_current_day_text() As String
            Get
                Return ResourceManager.GetString("create_report_for_order_current_day_text", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property create_report_for_order_custom_date_text() As String
            Get
                Return ResourceManager.GetString("create_report_for_order_custom_date_text", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property create_report_for_order_text() As String
            Get
                Return ResourceManager.GetString("create_report_for_order_text", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property create_revision() As String
            Get
                Return ResourceManager.GetString("create_revision", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property create_sms() As String
            Get
                Return ResourceManager.GetString("create_sms", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property create_test_report() As String
            Get
                Return ResourceManager.GetString("create_test_report", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property create_training_document() As String
            Get
                Return ResourceManager.GetString("create_training_document", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property create_warning() As String
            Get
                Return ResourceManager.GetString("create_warning", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property create_without_offer() As String
            Get
                Return ResourceManager.GetString("create_without_offer", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property create_without_opportunity() As String
            Get
                Return ResourceManager.GetString("create_without_opportunity", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property created() As String
            Get
                Return ResourceManager.GetString("created", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property created_by() As String
            Get
                Return ResourceManager.GetString("created_by", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property created_by_m() As String
            Get
                Return ResourceManager.GetString("created_by_m", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property created_documents_will_be_stored_in_the_filestorage() As String
            Get
                Return ResourceManager.GetString("created_documents_will_be_stored_in_the_filestorage", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property created_on() As String
            Get
                Return ResourceManager.GetString("created_on", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property creating_offer_request_documents() As String
            Get
                Return ResourceManager.GetString("creating_offer_request_documents", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property creation_date() As String
            Get
                Return ResourceManager.GetString("creation_date", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property credit() As String
            Get
                Return ResourceManager.GetString("credit", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
