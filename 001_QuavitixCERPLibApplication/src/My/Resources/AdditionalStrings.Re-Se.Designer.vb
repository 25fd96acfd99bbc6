Namespace My.Resources
    
    Partial Public Class AdditionalStrings
        
        Public Shared ReadOnly Property receipt_not_sent() As String
            Get
                Return ResourceManager.GetString("receipt_not_sent", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property receipt_of_payment() As String
            Get
                Return ResourceManager.GetString("receipt_of_payment", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property receipt_or_booking_for_this_invoice_already_exists() As String
            Get
                Return ResourceManager.GetString("receipt_or_booking_for_this_invoice_already_exists", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property receipt_printed_for_postal() As String
            Get
                Return ResourceManager.GetString("receipt_printed_for_postal", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property receipt_send_via_mail() As String
            Get
                Return ResourceManager.GetString("receipt_send_via_mail", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property receipt_workflow() As String
            Get
                Return ResourceManager.GetString("receipt_workflow", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property receipt_workflow_info_text() As String
            Get
                Return ResourceManager.GetString("receipt_workflow_info_text", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property receipts_where_created_for_this_invoice() As String
            Get
                Return ResourceManager.GetString("receipts_where_created_for_this_invoice", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property receiver() As String
            Get
                Return ResourceManager.GetString("receiver", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property receiver_CC() As String
            Get
                Return ResourceManager.GetString("receiver_CC", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property recently_opened_object_description() As String
            Get
                Return ResourceManager.GetString("recently_opened_object_description", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property recipient() As String
            Get
                Return ResourceManager.GetString("recipient", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property record_telephone_call() As String
            Get
                Return ResourceManager.GetString("record_telephone_call", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property record_type() As String
            Get
                Return ResourceManager.GetString("record_type", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property records_are_imported() As String
            Get
                Return ResourceManager.GetString("records_are_imported", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property records_imported() As String
            Get
                Return ResourceManager.GetString("records_imported", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property recovery_is_performed() As String
            Get
                Return ResourceManager.GetString("recovery_is_performed", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property recovery_was_completed_successfully() As String
            Get
                Return ResourceManager.GetString("recovery_was_completed_successfully", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property recurring_monthly() As String
            Get
                Return ResourceManager.GetString("recurring_monthly", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property recurring_tasks_planning_only_with_application_services_info() As String
            Get
                Return ResourceManager.GetString("recurring_tasks_planning_only_with_application_services_info", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property recycle_bin() As String
            Get
                Return ResourceManager.GetString("recycle_bin", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property recycler() As String
            Get
                Return ResourceManager.GetString("recycler", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property red() As String
            Get
                Return ResourceManager.GetString("red", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property reduce() As String
            Get
                Return ResourceManager.GetString("reduce", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property reduce_article_stock() As String
            Get
                Return ResourceManager.GetString("reduce_article_stock", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property reduce_stock() As String
            Get
                Return ResourceManager.GetString("reduce_stock", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property reduction() As String
            Get
                Return ResourceManager.GetString("reduction", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property reference_number() As String
            Get
                Return ResourceManager.GetString("reference_number", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property reference_short() As String
            Get
                Return ResourceManager.GetString("reference_short", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property refill() As String
            Get
                Return ResourceManager.GetString("refill", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property refill_article_stock() As String
            Get
                Return ResourceManager.GetString("refill_article_stock", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property refill_stock() As String
            Get
                Return ResourceManager.GetString("refill_stock", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property refresh() As String
            Get
                Return ResourceManager.GetString("refresh", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property refresh_menu_ribbon_commands() As String
            Get
                Return ResourceManager.GetString("refresh_menu_ribbon_commands", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property regarding() As String
            Get
                Return ResourceManager.GetString("regarding", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property region() As String
            Get
                Return ResourceManager.GetString("region", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property region_country() As String
            Get
                Return ResourceManager.GetString("region_country", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property regions() As String
            Get
                Return ResourceManager.GetString("regions", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property reject_job_yes_no() As String
            Get
                Return ResourceManager.GetString("reject_job_yes_no", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property rejected() As String
            Get
                Return ResourceManager.GetString("rejected", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property rejected_accepted_others() As String
            Get
                Return ResourceManager.GetString("rejected_accepted_others", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property rejected_upper_case() As String
            Get
                Return ResourceManager.GetString("rejected_upper_case", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property release_deduction() As String
            Get
                Return ResourceManager.GetString("release_deduction", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property release_double() As String
            Get
                Return ResourceManager.GetString("release_double", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property release_duration() As String
            Get
                Return ResourceManager.GetString("release_duration", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property release_key() As String
            Get
                Return ResourceManager.GetString("release_key", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property release_location() As String
            Get
                Return ResourceManager.GetString("release_location", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property release_value() As String
            Get
                Return ResourceManager.GetString("release_value", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property relevance() As String
            Get
                Return ResourceManager.GetString("relevance", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property religion() As String
            Get
                Return ResourceManager.GetString("religion", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property remaining_holidays() As String
            Get
                Return ResourceManager.GetString("remaining_holidays", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property remaining_hours_short_month() As String
            Get
                Return ResourceManager.GetString("remaining_hours_short_month", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property remaining_rest() As String
            Get
                Return ResourceManager.GetString("remaining_rest", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property remaining_sum() As String
            Get
                Return ResourceManager.GetString("remaining_sum", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property remaining_vacation() As String
            Get
                Return ResourceManager.GetString("remaining_vacation", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property remaining_value() As String
            Get
                Return ResourceManager.GetString("remaining_value", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property remark() As String
            Get
                Return ResourceManager.GetString("remark", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property remarks_2() As String
            Get
                Return ResourceManager.GetString("remarks_2", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property remarks_shift_1() As String
            Get
                Return ResourceManager.GetString("remarks_shift_1", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property remarks_shift_2() As String
            Get
                Return ResourceManager.GetString("remarks_shift_2", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property reminder() As String
            Get
                Return ResourceManager.GetString("reminder", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property reminder_resources() As String
            Get
                Return ResourceManager.GetString("reminder_resources", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property remove_account() As String
            Get
                Return ResourceManager.GetString("remove_account", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property remove_accounting() As String
            Get
                Return ResourceManager.GetString("remove_accounting", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property remove_activity() As String
            Get
                Return ResourceManager.GetString("remove_activity", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property remove_appointment() As String
            Get
                Return ResourceManager.GetString("remove_appointment", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property remove_article() As String
            Get
                Return ResourceManager.GetString("remove_article", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property remove_article_from_report_warning() As String
            Get
                Return ResourceManager.GetString("remove_article_from_report_warning", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property remove_attachment_warning() As String
            Get
                Return ResourceManager.GetString("remove_attachment_warning", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property remove_base_contract() As String
            Get
                Return ResourceManager.GetString("remove_base_contract", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property remove_cell_value() As String
            Get
                Return ResourceManager.GetString("remove_cell_value", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property remove_company_link() As String
            Get
                Return ResourceManager.GetString("remove_company_link", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property remove_contact_assignment() As String
            Get
                Return ResourceManager.GetString("remove_contact_assignment", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property remove_contact_persons() As String
            Get
                Return ResourceManager.GetString("remove_contact_persons", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property remove_contract_items() As String
            Get
                Return ResourceManager.GetString("remove_contract_items", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property remove_debit_mandate() As String
            Get
                Return ResourceManager.GetString("remove_debit_mandate", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property remove_division() As String
            Get
                Return ResourceManager.GetString("remove_division", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property remove_element() As String
            Get
                Return ResourceManager.GetString("remove_element", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property remove_entire_row() As String
            Get
                Return ResourceManager.GetString("remove_entire_row", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property remove_entry() As String
            Get
                Return ResourceManager.GetString("remove_entry", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property remove_entry_will_result_in_data_lost() As String
            Get
                Return ResourceManager.GetString("remove_entry_will_result_in_data_lost", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property remove_follow_up() As String
            Get
                Return ResourceManager.GetString("remove_follow_up", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property remove_follow_up_for_this_document() As String
            Get
                Return ResourceManager.GetString("remove_follow_up_for_this_document", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property remove_item() As String
            Get
                Return ResourceManager.GetString("remove_item", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property remove_link_to_superordinate_contact() As String
            Get
                Return ResourceManager.GetString("remove_link_to_superordinate_contact", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property remove_payment_dialog() As String
            Get
                Return ResourceManager.GetString("remove_payment_dialog", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property remove_payment_warning() As String
            Get
                Return ResourceManager.GetString("remove_payment_warning", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property remove_person() As String
            Get
                Return ResourceManager.GetString("remove_person", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property remove_persons() As String
            Get
                Return ResourceManager.GetString("remove_persons", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property remove_position_warning() As String
            Get
                Return ResourceManager.GetString("remove_position_warning", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property remove_price_list() As String
            Get
                Return ResourceManager.GetString("remove_price_list", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property remove_rating() As String
            Get
                Return ResourceManager.GetString("remove_rating", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property remove_revision() As String
            Get
                Return ResourceManager.GetString("remove_revision", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property remove_row() As String
            Get
                Return ResourceManager.GetString("remove_row", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property remove_schedule_block() As String
            Get
                Return ResourceManager.GetString("remove_schedule_block", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property remove_selected_person_from_report_warning() As String
            Get
                Return ResourceManager.GetString("remove_selected_person_from_report_warning", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property remove_selected_persons_from_report_warning() As String
            Get
                Return ResourceManager.GetString("remove_selected_persons_from_report_warning", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property remove_specification() As String
            Get
                Return ResourceManager.GetString("remove_specification", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property remove_test_instruction() As String
            Get
                Return ResourceManager.GetString("remove_test_instruction", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property remove_tools() As String
            Get
                Return ResourceManager.GetString("remove_tools", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property remove_vendor() As String
            Get
                Return ResourceManager.GetString("remove_vendor", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property remove_vendors_from_list() As String
            Get
                Return ResourceManager.GetString("remove_vendors_from_list", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property removing_text_module() As String
            Get
                Return ResourceManager.GetString("removing_text_module", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property remuneration_group() As String
            Get
                Return ResourceManager.GetString("remuneration_group", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property rename() As String
            Get
                Return ResourceManager.GetString("rename", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property rename_file() As String
            Get
                Return ResourceManager.GetString("rename_file", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property renewal() As String
            Get
                Return ResourceManager.GetString("renewal", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property rental_car() As String
            Get
                Return ResourceManager.GetString("rental_car", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property rental_car_booking_number() As String
            Get
                Return ResourceManager.GetString("rental_car_booking_number", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property rental_car_pickup() As String
            Get
                Return ResourceManager.GetString("rental_car_pickup", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property rental_car_return() As String
            Get
                Return ResourceManager.GetString("rental_car_return", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property rental_car_term_of_leasing() As String
            Get
                Return ResourceManager.GetString("rental_car_term_of_leasing", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property rental_company() As String
            Get
                Return ResourceManager.GetString("rental_company", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property rental_period() As String
            Get
                Return ResourceManager.GetString("rental_period", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property rental_price() As String
            Get
                Return ResourceManager.GetString("rental_price", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property renumeration_type() As String
            Get
                Return ResourceManager.GetString("renumeration_type", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property repeatedly() As String
            Get
                Return ResourceManager.GetString("repeatedly", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property reply() As String
            Get
                Return ResourceManager.GetString("reply", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property report() As String
            Get
                Return ResourceManager.GetString("report", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property report_correction() As String
            Get
                Return ResourceManager.GetString("report_correction", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property report_count() As String
            Get
                Return ResourceManager.GetString("report_count", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property report_count_short() As String
            Get
                Return ResourceManager.GetString("report_count_short", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property report_date() As String
            Get
                Return ResourceManager.GetString("report_date", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property report_documentation_wizard() As String
            Get
                Return ResourceManager.GetString("report_documentation_wizard", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property report_email_single() As String
            Get
                Return ResourceManager.GetString("report_email_single", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property report_entry_for_person_missing() As String
            Get
                Return ResourceManager.GetString("report_entry_for_person_missing", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property report_for() As String
            Get
                Return ResourceManager.GetString("report_for", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property report_for_order() As String
            Get
                Return ResourceManager.GetString("report_for_order", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property report_for_person_missing() As String
            Get
                Return ResourceManager.GetString("report_for_person_missing", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property report_from_job() As String
            Get
                Return ResourceManager.GetString("report_from_job", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property Report_id() As String
            Get
                Return ResourceManager.GetString("Report_id", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property report_is_locked() As String
            Get
                Return ResourceManager.GetString("report_is_locked", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property report_mail_attachment_template() As String
            Get
                Return ResourceManager.GetString("report_mail_attachment_template", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property report_mail_body() As String
            Get
                Return ResourceManager.GetString("report_mail_body", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property report_mail_subject() As String
            Get
                Return ResourceManager.GetString("report_mail_subject", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property report_opened_for_job_p_p() As String
            Get
                Return ResourceManager.GetString("report_opened_for_job_p_p", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property report_p_is_opening_p() As String
            Get
                Return ResourceManager.GetString("report_p_is_opening_p", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property report_publishing_brackets() As String
            Get
                Return ResourceManager.GetString("report_publishing_brackets", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property report_type() As String
            Get
                Return ResourceManager.GetString("report_type", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property reporting_data() As String
            Get
                Return ResourceManager.GetString("reporting_data", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property reporting_mails() As String
            Get
                Return ResourceManager.GetString("reporting_mails", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property reports() As String
            Get
                Return ResourceManager.GetString("reports", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property reports_emails() As String
            Get
                Return ResourceManager.GetString("reports_emails", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property reports_last_X_days() As String
            Get
                Return ResourceManager.GetString("reports_last_X_days", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property reports_will_be_checked_for_consistency() As String
            Get
                Return ResourceManager.GetString("reports_will_be_checked_for_consistency", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property repository() As String
            Get
                Return ResourceManager.GetString("repository", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property represents_a_contact() As String
            Get
                Return ResourceManager.GetString("represents_a_contact", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property represents_a_template_for_offers_jobs() As String
            Get
                Return ResourceManager.GetString("represents_a_template_for_offers_jobs", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property represents_a_vendor() As String
            Get
                Return ResourceManager.GetString("represents_a_vendor", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property represents_an_applicant() As String
            Get
                Return ResourceManager.GetString("represents_an_applicant", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property represents_an_employee() As String
            Get
                Return ResourceManager.GetString("represents_an_employee", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property request() As String
            Get
                Return ResourceManager.GetString("request", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property request_finished() As String
            Get
                Return ResourceManager.GetString("request_finished", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property requested() As String
            Get
                Return ResourceManager.GetString("requested", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property required_changed_travel() As String
            Get
                Return ResourceManager.GetString("required_changed_travel", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property required_employees_per_day() As String
            Get
                Return ResourceManager.GetString("required_employees_per_day", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property required_employess_per_shift() As String
            Get
                Return ResourceManager.GetString("required_employess_per_shift", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property required_new_travel() As String
            Get
                Return ResourceManager.GetString("required_new_travel", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property requirement_send() As String
            Get
                Return ResourceManager.GetString("requirement_send", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property requirements_completely_met() As String
            Get
                Return ResourceManager.GetString("requirements_completely_met", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property requirements_not_met() As String
            Get
                Return ResourceManager.GetString("requirements_not_met", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property requirements_partly_met() As String
            Get
                Return ResourceManager.GetString("requirements_partly_met", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property reset_show_once_dialogs() As String
            Get
                Return ResourceManager.GetString("reset_show_once_dialogs", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property resource() As String
            Get
                Return ResourceManager.GetString("resource", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property resources_asset() As String
            Get
                Return ResourceManager.GetString("resources_asset", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property response() As String
            Get
                Return ResourceManager.GetString("response", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property responsibility() As String
            Get
                Return ResourceManager.GetString("responsibility", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property responsible() As String
            Get
                Return ResourceManager.GetString("responsible", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property responsible_person() As String
            Get
                Return ResourceManager.GetString("responsible_person", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property ressource() As String
            Get
                Return ResourceManager.GetString("ressource", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property ressource_never_checked() As String
            Get
                Return ResourceManager.GetString("ressource_never_checked", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property ressource_without_descrption() As String
            Get
                Return ResourceManager.GetString("ressource_without_descrption", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property ressources() As String
            Get
                Return ResourceManager.GetString("ressources", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property ressources_asset() As String
            Get
                Return ResourceManager.GetString("ressources_asset", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property rest_vacation_starts_p_days_taken_p_end_p_days() As String
            Get
                Return ResourceManager.GetString("rest_vacation_starts_p_days_taken_p_end_p_days", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property resubmission() As String
            Get
                Return ResourceManager.GetString("resubmission", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property result() As String
            Get
                Return ResourceManager.GetString("result", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property result_clear() As String
            Get
                Return ResourceManager.GetString("result_clear", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property result_of_accounting_parameter1() As String
            Get
                Return ResourceManager.GetString("result_of_accounting_parameter1", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property result_of_the_consistency_check() As String
            Get
                Return ResourceManager.GetString("result_of_the_consistency_check", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property return_flight() As String
            Get
                Return ResourceManager.GetString("return_flight", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property return_ressource() As String
            Get
                Return ResourceManager.GetString("return_ressource", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property return_state() As String
            Get
                Return ResourceManager.GetString("return_state", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property return_status() As String
            Get
                Return ResourceManager.GetString("return_status", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property revenue_hundred_percent_net() As String
            Get
                Return ResourceManager.GetString("revenue_hundred_percent_net", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property revenue_net() As String
            Get
                Return ResourceManager.GetString("revenue_net", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property revenue_per_day() As String
            Get
                Return ResourceManager.GetString("revenue_per_day", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property revenue_per_shift() As String
            Get
                Return ResourceManager.GetString("revenue_per_shift", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property revision_not_available() As String
            Get
                Return ResourceManager.GetString("revision_not_available", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property revision_with_same_date_already_exists() As String
            Get
                Return ResourceManager.GetString("revision_with_same_date_already_exists", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property revisions() As String
            Get
                Return ResourceManager.GetString("revisions", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property reworked() As String
            Get
                Return ResourceManager.GetString("reworked", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property reworked_ok() As String
            Get
                Return ResourceManager.GetString("reworked_ok", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property reworked_okay_shortcut() As String
            Get
                Return ResourceManager.GetString("reworked_okay_shortcut", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property reworked_shortcut() As String
            Get
                Return ResourceManager.GetString("reworked_shortcut", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property reworked_shortcut_okay() As String
            Get
                Return ResourceManager.GetString("reworked_shortcut_okay", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property room_price() As String
            Get
                Return ResourceManager.GetString("room_price", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property room_type() As String
            Get
                Return ResourceManager.GetString("room_type", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property row() As String
            Get
                Return ResourceManager.GetString("row", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property row_inspector() As String
            Get
                Return ResourceManager.GetString("row_inspector", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property rules() As String
            Get
                Return ResourceManager.GetString("rules", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property run_out() As String
            Get
                Return ResourceManager.GetString("run_out", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property running() As String
            Get
                Return ResourceManager.GetString("running", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property running_from_to() As String
            Get
                Return ResourceManager.GetString("running_from_to", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property running_jobs() As String
            Get
                Return ResourceManager.GetString("running_jobs", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property running_jobs_loading() As String
            Get
                Return ResourceManager.GetString("running_jobs_loading", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property running_jobs_today() As String
            Get
                Return ResourceManager.GetString("running_jobs_today", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property safe_xml_file() As String
            Get
                Return ResourceManager.GetString("safe_xml_file", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property salary_advance() As String
            Get
                Return ResourceManager.GetString("salary_advance", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property salary_per_month() As String
            Get
                Return ResourceManager.GetString("salary_per_month", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property salary_productive() As String
            Get
                Return ResourceManager.GetString("salary_productive", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property salary_unproductive() As String
            Get
                Return ResourceManager.GetString("salary_unproductive", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property sales() As String
            Get
                Return ResourceManager.GetString("sales", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property sales_contact() As String
            Get
                Return ResourceManager.GetString("sales_contact", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property sales_funnel_description() As String
            Get
                Return ResourceManager.GetString("sales_funnel_description", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property sales_potential() As String
            Get
                Return ResourceManager.GetString("sales_potential", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property sales_tax_input_tax() As String
            Get
                Return ResourceManager.GetString("sales_tax_input_tax", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property salutation() As String
            Get
                Return ResourceManager.GetString("salutation", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property saturday() As String
            Get
                Return ResourceManager.GetString("saturday", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property saturday_bonus() As String
            Get
                Return ResourceManager.GetString("saturday_bonus", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property saturday_bonus_rates_over_twentyfive_cannot_be_exported() As String
            Get
                Return ResourceManager.GetString("saturday_bonus_rates_over_twentyfive_cannot_be_exported", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property saturday_short() As String
            Get
                Return ResourceManager.GetString("saturday_short", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property saturday_shortcut() As String
            Get
                Return ResourceManager.GetString("saturday_shortcut", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property saturday_surcharge() As String
            Get
                Return ResourceManager.GetString("saturday_surcharge", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property save() As String
            Get
                Return ResourceManager.GetString("save", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property save_before_action() As String
            Get
                Return ResourceManager.GetString("save_before_action", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property save_changes_for_this_object() As String
            Get
                Return ResourceManager.GetString("save_changes_for_this_object", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property save_company() As String
            Get
                Return ResourceManager.GetString("save_company", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property save_error() As String
            Get
                Return ResourceManager.GetString("save_error", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property save_file() As String
            Get
                Return ResourceManager.GetString("save_file", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property save_job() As String
            Get
                Return ResourceManager.GetString("save_job", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property save_program_as() As String
            Get
                Return ResourceManager.GetString("save_program_as", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property save_protocol() As String
            Get
                Return ResourceManager.GetString("save_protocol", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property save_vendor() As String
            Get
                Return ResourceManager.GetString("save_vendor", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property saved_filter() As String
            Get
                Return ResourceManager.GetString("saved_filter", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property scaling_height() As String
            Get
                Return ResourceManager.GetString("scaling_height", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property scaling_width() As String
            Get
                Return ResourceManager.GetString("scaling_width", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property scaling_with_effort() As String
            Get
                Return ResourceManager.GetString("scaling_with_effort", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property schedule_one_shift() As String
            Get
                Return ResourceManager.GetString("schedule_one_shift", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property schedule_template_contains_no_schedule_data() As String
            Get
                Return ResourceManager.GetString("schedule_template_contains_no_schedule_data", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property schedule_two_shifts() As String
            Get
                Return ResourceManager.GetString("schedule_two_shifts", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property schicht_shift() As String
            Get
                Return ResourceManager.GetString("schicht_shift", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property score() As String
            Get
                Return ResourceManager.GetString("score", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property search() As String
            Get
                Return ResourceManager.GetString("search", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property search_data_for_day() As String
            Get
                Return ResourceManager.GetString("search_data_for_day", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property search_in_objects_and_documents() As String
            Get
                Return ResourceManager.GetString("search_in_objects_and_documents", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property search_only_in_documents() As String
            Get
                Return ResourceManager.GetString("search_only_in_documents", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property search_only_in_objects() As String
            Get
                Return ResourceManager.GetString("search_only_in_objects", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property search_was_canceled() As String
            Get
                Return ResourceManager.GetString("search_was_canceled", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property searching_person_p() As String
            Get
                Return ResourceManager.GetString("searching_person_p", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property second_address() As String
            Get
                Return ResourceManager.GetString("second_address", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property segmentation() As String
            Get
                Return ResourceManager.GetString("segmentation", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property segmented_contacts() As String
            Get
                Return ResourceManager.GetString("segmented_contacts", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property select_a_health_insurance_from_this_list() As String
            Get
                Return ResourceManager.GetString("select_a_health_insurance_from_this_list", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property select_a_tax_office_from_this_list() As String
            Get
                Return ResourceManager.GetString("select_a_tax_office_from_this_list", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property select_accounting_department() As String
            Get
                Return ResourceManager.GetString("select_accounting_department", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property select_accounting_office() As String
            Get
                Return ResourceManager.GetString("select_accounting_office", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property select_advisor_for_this_person() As String
            Get
                Return ResourceManager.GetString("select_advisor_for_this_person", resourceCulture)
            End Get
        End Property
        
    End Class
End Namespace
