Option Strict On
Option Explicit On


Namespace My.Resources

    Partial Public Class AdditionalStrings

        Public Shared ReadOnly Property distribution_list() As String
            Get
                Return ResourceManager.GetString("distribution_list", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property distribution_list_allready_assigned() As String
            Get
                Return ResourceManager.GetString("distribution_list_allready_assigned", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property distribution_list_Duplicate_1_() As String
            Get
                Return ResourceManager.GetString("distribution_list_Duplicate[1]", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property diverse() As String
            Get
                Return ResourceManager.GetString("diverse", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property division() As String
            Get
                Return ResourceManager.GetString("division", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property division_shortcut() As String
            Get
                Return ResourceManager.GetString("division_shortcut", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property do_open() As String
            Get
                Return ResourceManager.GetString("do_open", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property do_yoo_want_to_delete_this_opportunities() As String
            Get
                Return ResourceManager.GetString("do_yoo_want_to_delete_this_opportunities", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property do_yoo_want_to_remove_the_link_from_this_company_to_the_contact_person() As String
            Get
                Return ResourceManager.GetString("do_yoo_want_to_remove_the_link_from_this_company_to_the_contact_person", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property do_you_really_want_to_remove_the_selected_text_module_from_the_catalogue() As String
            Get
                Return ResourceManager.GetString("do_you_really_want_to_remove_the_selected_text_module_from_the_catalogue", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property do_you_really_want_to_remove_this_link() As String
            Get
                Return ResourceManager.GetString("do_you_really_want_to_remove_this_link", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property do_you_really_want_to_remove_this_personnel_position() As String
            Get
                Return ResourceManager.GetString("do_you_really_want_to_remove_this_personnel_position", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property do_you_really_want_to_remove_this_service_position() As String
            Get
                Return ResourceManager.GetString("do_you_really_want_to_remove_this_service_position", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property do_you_really_want_to_remove_this_work_part() As String
            Get
                Return ResourceManager.GetString("do_you_really_want_to_remove_this_work_part", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property do_you_want_do_delete_this_address() As String
            Get
                Return ResourceManager.GetString("do_you_want_do_delete_this_address", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property do_you_want_to_delete_this_addresses() As String
            Get
                Return ResourceManager.GetString("do_you_want_to_delete_this_addresses", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property do_you_want_to_delete_this_division() As String
            Get
                Return ResourceManager.GetString("do_you_want_to_delete_this_division", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property do_you_want_to_delete_this_divisions() As String
            Get
                Return ResourceManager.GetString("do_you_want_to_delete_this_divisions", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property do_you_want_to_delete_this_offer() As String
            Get
                Return ResourceManager.GetString("do_you_want_to_delete_this_offer", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property do_you_want_to_delete_this_offers() As String
            Get
                Return ResourceManager.GetString("do_you_want_to_delete_this_offers", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property do_you_want_to_delete_this_opportunity() As String
            Get
                Return ResourceManager.GetString("do_you_want_to_delete_this_opportunity", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property do_you_want_to_delete_this_performance_block() As String
            Get
                Return ResourceManager.GetString("do_you_want_to_delete_this_performance_block", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property do_you_want_to_remove_all_lower_rows() As String
            Get
                Return ResourceManager.GetString("do_you_want_to_remove_all_lower_rows", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property do_you_want_to_remove_all_performance_blocks() As String
            Get
                Return ResourceManager.GetString("do_you_want_to_remove_all_performance_blocks", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property do_you_want_to_remove_all_previous_log_entries() As String
            Get
                Return ResourceManager.GetString("do_you_want_to_remove_all_previous_log_entries", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property do_you_want_to_remove_selected_activities() As String
            Get
                Return ResourceManager.GetString("do_you_want_to_remove_selected_activities", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property do_you_want_to_remove_selected_appointments() As String
            Get
                Return ResourceManager.GetString("do_you_want_to_remove_selected_appointments", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property do_you_want_to_remove_selected_attachments() As String
            Get
                Return ResourceManager.GetString("do_you_want_to_remove_selected_attachments", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property do_you_want_to_remove_selected_documents() As String
            Get
                Return ResourceManager.GetString("do_you_want_to_remove_selected_documents", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property do_you_want_to_remove_selected_notes() As String
            Get
                Return ResourceManager.GetString("do_you_want_to_remove_selected_notes", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property do_you_want_to_remove_selekted_tasks() As String
            Get
                Return ResourceManager.GetString("do_you_want_to_remove_selekted_tasks", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property do_you_want_to_remove_specification() As String
            Get
                Return ResourceManager.GetString("do_you_want_to_remove_specification", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property do_you_want_to_remove_the_company_link() As String
            Get
                Return ResourceManager.GetString("do_you_want_to_remove_the_company_link", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property do_you_want_to_remove_the_link_from_this_company_to_contact_persons() As String
            Get
                Return ResourceManager.GetString("do_you_want_to_remove_the_link_from_this_company_to_contact_persons", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property do_you_want_to_remove_this_activity() As String
            Get
                Return ResourceManager.GetString("do_you_want_to_remove_this_activity", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property do_you_want_to_remove_this_appointment() As String
            Get
                Return ResourceManager.GetString("do_you_want_to_remove_this_appointment", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property do_you_want_to_remove_this_attachment() As String
            Get
                Return ResourceManager.GetString("do_you_want_to_remove_this_attachment", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property do_you_want_to_remove_this_audit() As String
            Get
                Return ResourceManager.GetString("do_you_want_to_remove_this_audit", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property do_you_want_to_remove_this_base_contract() As String
            Get
                Return ResourceManager.GetString("do_you_want_to_remove_this_base_contract", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property do_you_want_to_remove_this_client_card() As String
            Get
                Return ResourceManager.GetString("do_you_want_to_remove_this_client_card", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property do_you_want_to_remove_this_contract_item_all_contained_changes_will_be_removed() As String
            Get
                Return ResourceManager.GetString("do_you_want_to_remove_this_contract_item_all_contained_changes_will_be_removed", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property do_you_want_to_remove_this_credit_card() As String
            Get
                Return ResourceManager.GetString("do_you_want_to_remove_this_credit_card", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property do_you_want_to_remove_this_cv() As String
            Get
                Return ResourceManager.GetString("do_you_want_to_remove_this_cv", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property do_you_want_to_remove_this_debit_mandate() As String
            Get
                Return ResourceManager.GetString("do_you_want_to_remove_this_debit_mandate", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property do_you_want_to_remove_this_document() As String
            Get
                Return ResourceManager.GetString("do_you_want_to_remove_this_document", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property do_you_want_to_remove_this_dunning_notice() As String
            Get
                Return ResourceManager.GetString("do_you_want_to_remove_this_dunning_notice", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property do_you_want_to_remove_this_note() As String
            Get
                Return ResourceManager.GetString("do_you_want_to_remove_this_note", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property do_you_want_to_remove_this_person_all_entries_will_be_removed() As String
            Get
                Return ResourceManager.GetString("do_you_want_to_remove_this_person_all_entries_will_be_removed", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property do_you_want_to_remove_this_rating() As String
            Get
                Return ResourceManager.GetString("do_you_want_to_remove_this_rating", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property do_you_want_to_remove_this_task() As String
            Get
                Return ResourceManager.GetString("do_you_want_to_remove_this_task", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property do_you_want_to_remove_this_training() As String
            Get
                Return ResourceManager.GetString("do_you_want_to_remove_this_training", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property do_you_want_to_remove_this_vacation_item() As String
            Get
                Return ResourceManager.GetString("do_you_want_to_remove_this_vacation_item", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property do_you_want_to_remove_this_visa() As String
            Get
                Return ResourceManager.GetString("do_you_want_to_remove_this_visa", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property do_you_want_to_remove_this_workplace_description() As String
            Get
                Return ResourceManager.GetString("do_you_want_to_remove_this_workplace_description", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property document() As String
            Get
                Return ResourceManager.GetString("document", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property document_cannot_be_openend() As String
            Get
                Return ResourceManager.GetString("document_cannot_be_openend", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property document_created() As String
            Get
                Return ResourceManager.GetString("document_created", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property document_created_for_invoice() As String
            Get
                Return ResourceManager.GetString("document_created_for_invoice", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property document_date_followup() As String
            Get
                Return ResourceManager.GetString("document_date_followup", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property document_is_still_opened_in_word_please_close() As String
            Get
                Return ResourceManager.GetString("document_is_still_opened_in_word_please_close", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property document_management() As String
            Get
                Return ResourceManager.GetString("document_management", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property document_number() As String
            Get
                Return ResourceManager.GetString("document_number", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property document_title() As String
            Get
                Return ResourceManager.GetString("document_title", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property document_workflow() As String
            Get
                Return ResourceManager.GetString("document_workflow", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property documents() As String
            Get
                Return ResourceManager.GetString("documents", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property documents_created_from_dispocalc() As String
            Get
                Return ResourceManager.GetString("documents_created_from_dispocalc", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property done() As String
            Get
                Return ResourceManager.GetString("done", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property dont_print() As String
            Get
                Return ResourceManager.GetString("dont_print", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property dont_send() As String
            Get
                Return ResourceManager.GetString("dont_send", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property dont_takeover_customer_as_location() As String
            Get
                Return ResourceManager.GetString("dont_takeover_customer_as_location", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property double_invoice_number() As String
            Get
                Return ResourceManager.GetString("double_invoice_number", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property double_planning() As String
            Get
                Return ResourceManager.GetString("double_planning", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property driverslicence() As String
            Get
                Return ResourceManager.GetString("driverslicence", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property driving_ban_from() As String
            Get
                Return ResourceManager.GetString("driving_ban_from", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property driving_ban_to() As String
            Get
                Return ResourceManager.GetString("driving_ban_to", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property driving_flat_rate() As String
            Get
                Return ResourceManager.GetString("driving_flat_rate", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property due() As String
            Get
                Return ResourceManager.GetString("due", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property due_date() As String
            Get
                Return ResourceManager.GetString("due_date", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property due_date_until() As String
            Get
                Return ResourceManager.GetString("due_date_until", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property due_day() As String
            Get
                Return ResourceManager.GetString("due_day", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property due_in_next_few_days() As String
            Get
                Return ResourceManager.GetString("due_in_next_few_days", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property due_the_next_days() As String
            Get
                Return ResourceManager.GetString("due_the_next_days", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property due_to() As String
            Get
                Return ResourceManager.GetString("due_to", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property due_today() As String
            Get
                Return ResourceManager.GetString("due_today", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Dunning() As String
            Get
                Return ResourceManager.GetString("Dunning", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Dunning_1() As String
            Get
                Return ResourceManager.GetString("Dunning_1", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Dunning_2() As String
            Get
                Return ResourceManager.GetString("Dunning_2", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Dunning_3() As String
            Get
                Return ResourceManager.GetString("Dunning_3", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property dunning_charges() As String
            Get
                Return ResourceManager.GetString("dunning_charges", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property dunning_costs() As String
            Get
                Return ResourceManager.GetString("dunning_costs", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property dunning_costs_will_be_put_out_per_position() As String
            Get
                Return ResourceManager.GetString("dunning_costs_will_be_put_out_per_position", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property dunning_costs_will_only_display_once_per_document() As String
            Get
                Return ResourceManager.GetString("dunning_costs_will_only_display_once_per_document", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property dunning_cumulative_documents_per_client() As String
            Get
                Return ResourceManager.GetString("dunning_cumulative_documents_per_client", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property dunning_date() As String
            Get
                Return ResourceManager.GetString("dunning_date", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property dunning_deadline() As String
            Get
                Return ResourceManager.GetString("dunning_deadline", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property dunning_duedate() As String
            Get
                Return ResourceManager.GetString("dunning_duedate", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property dunning_for() As String
            Get
                Return ResourceManager.GetString("dunning_for", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property dunning_for_invoice() As String
            Get
                Return ResourceManager.GetString("dunning_for_invoice", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property dunning_interest_rate() As String
            Get
                Return ResourceManager.GetString("dunning_interest_rate", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property dunning_level() As String
            Get
                Return ResourceManager.GetString("dunning_level", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property dunning_notice() As String
            Get
                Return ResourceManager.GetString("dunning_notice", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property dunning_rate() As String
            Get
                Return ResourceManager.GetString("dunning_rate", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property dunning_value() As String
            Get
                Return ResourceManager.GetString("dunning_value", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property dunning_wizard() As String
            Get
                Return ResourceManager.GetString("dunning_wizard", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property dunningprocess_is_executed() As String
            Get
                Return ResourceManager.GetString("dunningprocess_is_executed", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property dunningprocess_is_prepared() As String
            Get
                Return ResourceManager.GetString("dunningprocess_is_prepared", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property dunnings() As String
            Get
                Return ResourceManager.GetString("dunnings", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property duplicate_record() As String
            Get
                Return ResourceManager.GetString("duplicate_record", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property duration() As String
            Get
                Return ResourceManager.GetString("duration", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property duration_of_emplyment() As String
            Get
                Return ResourceManager.GetString("duration_of_emplyment", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property dynamicly_change_width_of_input_fields() As String
            Get
                Return ResourceManager.GetString("dynamicly_change_width_of_input_fields", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property e_mail() As String
            Get
                Return ResourceManager.GetString("e_mail", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property e_mail_body() As String
            Get
                Return ResourceManager.GetString("e_mail_body", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property E_mail_could_not_be_send_missing_receipient_address() As String
            Get
                Return ResourceManager.GetString("E_mail_could_not_be_send_missing_receipient_address", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property E_mail_for_invoice_created_and_moved_to_outbox() As String
            Get
                Return ResourceManager.GetString("E_mail_for_invoice_created_and_moved_to_outbox", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property e_mail_templates() As String
            Get
                Return ResourceManager.GetString("e_mail_templates", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property early() As String
            Get
                Return ResourceManager.GetString("early", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property early_shift() As String
            Get
                Return ResourceManager.GetString("early_shift", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property early_shift_sent() As String
            Get
                Return ResourceManager.GetString("early_shift_sent", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property early_shift_shortcut() As String
            Get
                Return ResourceManager.GetString("early_shift_shortcut", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property early_shift_stored() As String
            Get
                Return ResourceManager.GetString("early_shift_stored", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property edding() As String
            Get
                Return ResourceManager.GetString("edding", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property edit_ability() As String
            Get
                Return ResourceManager.GetString("edit_ability", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property edit_entry() As String
            Get
                Return ResourceManager.GetString("edit_entry", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property edit_framework_order() As String
            Get
                Return ResourceManager.GetString("edit_framework_order", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Edit_Invoice_payments() As String
            Get
                Return ResourceManager.GetString("Edit_Invoice_payments", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property edit_journal_entry() As String
            Get
                Return ResourceManager.GetString("edit_journal_entry", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property edit_link() As String
            Get
                Return ResourceManager.GetString("edit_link", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property edit_mail_template() As String
            Get
                Return ResourceManager.GetString("edit_mail_template", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property edit_recipients() As String
            Get
                Return ResourceManager.GetString("edit_recipients", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property edit_template() As String
            Get
                Return ResourceManager.GetString("edit_template", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property edit_template_name() As String
            Get
                Return ResourceManager.GetString("edit_template_name", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property edit_text() As String
            Get
                Return ResourceManager.GetString("edit_text", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property edit_vacation_day_booking() As String
            Get
                Return ResourceManager.GetString("edit_vacation_day_booking", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property edit_value_range() As String
            Get
                Return ResourceManager.GetString("edit_value_range", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property editable_article() As String
            Get
                Return ResourceManager.GetString("editable_article", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property edition() As String
            Get
                Return ResourceManager.GetString("edition", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property effect() As String
            Get
                Return ResourceManager.GetString("effect", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property effect1() As String
            Get
                Return ResourceManager.GetString("effect1", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property effective_payment_short() As String
            Get
                Return ResourceManager.GetString("effective_payment_short", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property elements() As String
            Get
                Return ResourceManager.GetString("elements", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property else_string() As String
            Get
                Return ResourceManager.GetString("else_string", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property email() As String
            Get
                Return ResourceManager.GetString("email", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property email_3() As String
            Get
                Return ResourceManager.GetString("email_3", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property email_4() As String
            Get
                Return ResourceManager.GetString("email_4", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property email_address() As String
            Get
                Return ResourceManager.GetString("email_address", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property email_business() As String
            Get
                Return ResourceManager.GetString("email_business", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property email_first_valid_address() As String
            Get
                Return ResourceManager.GetString("email_first_valid_address", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property email_html_text_daily_planning_attachment_text() As String
            Get
                Return ResourceManager.GetString("email_html_text_daily_planning_attachment_text", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property email_html_text_working_reports_pdf_attachment_message() As String
            Get
                Return ResourceManager.GetString("email_html_text_working_reports_pdf_attachment_message", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property email_incoming() As String
            Get
                Return ResourceManager.GetString("email_incoming", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property email_invoice() As String
            Get
                Return ResourceManager.GetString("email_invoice", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property email_or_short_message() As String
            Get
                Return ResourceManager.GetString("email_or_short_message", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property email_or_sms() As String
            Get
                Return ResourceManager.GetString("email_or_sms", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property email_other_1() As String
            Get
                Return ResourceManager.GetString("email_other_1", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property email_other_2() As String
            Get
                Return ResourceManager.GetString("email_other_2", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property email_outgoing() As String
            Get
                Return ResourceManager.GetString("email_outgoing", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property email_recipients() As String
            Get
                Return ResourceManager.GetString("email_recipients", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property email_settings() As String
            Get
                Return ResourceManager.GetString("email_settings", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property email_standard_font() As String
            Get
                Return ResourceManager.GetString("email_standard_font", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property email_standard_font_size() As String
            Get
                Return ResourceManager.GetString("email_standard_font_size", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property email_text_send_report_attachment() As String
            Get
                Return ResourceManager.GetString("email_text_send_report_attachment", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property email1() As String
            Get
                Return ResourceManager.GetString("email1", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property email2() As String
            Get
                Return ResourceManager.GetString("email2", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property emails_and_sms() As String
            Get
                Return ResourceManager.GetString("emails_and_sms", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property employed() As String
            Get
                Return ResourceManager.GetString("employed", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property employed_earlier_end_of_last_12_months() As String
            Get
                Return ResourceManager.GetString("employed_earlier_end_of_last_12_months", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property employed_in_the_future() As String
            Get
                Return ResourceManager.GetString("employed_in_the_future", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property employed_in_the_past() As String
            Get
                Return ResourceManager.GetString("employed_in_the_past", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property employed2() As String
            Get
                Return ResourceManager.GetString("employed2", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property employee() As String
            Get
                Return ResourceManager.GetString("employee", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property employee_accounted() As String
            Get
                Return ResourceManager.GetString("employee_accounted", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property employee_accounting() As String
            Get
                Return ResourceManager.GetString("employee_accounting", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property employee_accounting_multiple_persons() As String
            Get
                Return ResourceManager.GetString("employee_accounting_multiple_persons", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property employee_break_time_greater_than_total_working_time() As String
            Get
                Return ResourceManager.GetString("employee_break_time_greater_than_total_working_time", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property employee_foreign_external() As String
            Get
                Return ResourceManager.GetString("employee_foreign_external", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property employee_foreign_internal() As String
            Get
                Return ResourceManager.GetString("employee_foreign_internal", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property employee_leasing() As String
            Get
                Return ResourceManager.GetString("employee_leasing", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property employee_lump_sum() As String
            Get
                Return ResourceManager.GetString("employee_lump_sum", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property employee_poll() As String
            Get
                Return ResourceManager.GetString("employee_poll", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property employee_position() As String
            Get
                Return ResourceManager.GetString("employee_position", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property employee_specifications() As String
            Get
                Return ResourceManager.GetString("employee_specifications", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property employee_time() As String
            Get
                Return ResourceManager.GetString("employee_time", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property employee_time_accounting_according_to() As String
            Get
                Return ResourceManager.GetString("employee_time_accounting_according_to", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property employee_time_accounting_with_hourly_rate_and_surcharges_for_night_saturday_sunday_and_public_holiday_separate() As String
            Get
                Return ResourceManager.GetString("employee_time_accounting_with_hourly_rate_and_surcharges_for_night_saturday_sunday_and_public_holiday_separate", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property employee_time_sheet_according_to_igz_collective_agreement_enhanced() As String
            Get
                Return ResourceManager.GetString("employee_time_sheet_according_to_igz_collective_agreement_enhanced", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property employee_travel() As String
            Get
                Return ResourceManager.GetString("employee_travel", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property employee_type() As String
            Get
                Return ResourceManager.GetString("employee_type", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property employee1() As String
            Get
                Return ResourceManager.GetString("employee1", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property employer() As String
            Get
                Return ResourceManager.GetString("employer", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property employment() As String
            Get
                Return ResourceManager.GetString("employment", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property employment_ad_module_was_not_configured() As String
            Get
                Return ResourceManager.GetString("employment_ad_module_was_not_configured", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property employment_class_time() As String
            Get
                Return ResourceManager.GetString("employment_class_time", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property employment_class_time_at() As String
            Get
                Return ResourceManager.GetString("employment_class_time_at", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property employment_class_time_eg() As String
            Get
                Return ResourceManager.GetString("employment_class_time_eg", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property employment_class_way() As String
            Get
                Return ResourceManager.GetString("employment_class_way", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property employment_code() As String
            Get
                Return ResourceManager.GetString("employment_code", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property employment_contract() As String
            Get
                Return ResourceManager.GetString("employment_contract", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property employment_contract_id() As String
            Get
                Return ResourceManager.GetString("employment_contract_id", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property employment_end() As String
            Get
                Return ResourceManager.GetString("employment_end", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property employment_key() As String
            Get
                Return ResourceManager.GetString("employment_key", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property employment_last_type() As String
            Get
                Return ResourceManager.GetString("employment_last_type", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property employment_model() As String
            Get
                Return ResourceManager.GetString("employment_model", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property employment_permit() As String
            Get
                Return ResourceManager.GetString("employment_permit", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property employment_permit1() As String
            Get
                Return ResourceManager.GetString("employment_permit1", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property employment_quota() As String
            Get
                Return ResourceManager.GetString("employment_quota", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property employment_start() As String
            Get
                Return ResourceManager.GetString("employment_start", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property empty_log() As String
            Get
                Return ResourceManager.GetString("empty_log", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property empty_paper() As String
            Get
                Return ResourceManager.GetString("empty_paper", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property empty_report() As String
            Get
                Return ResourceManager.GetString("empty_report", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property empty_row() As String
            Get
                Return ResourceManager.GetString("empty_row", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property end_date() As String
            Get
                Return ResourceManager.GetString("end_date", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property end_of_analysing_time_data() As String
            Get
                Return ResourceManager.GetString("end_of_analysing_time_data", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property end_of_analysis() As String
            Get
                Return ResourceManager.GetString("end_of_analysis", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property end_of_contract() As String
            Get
                Return ResourceManager.GetString("end_of_contract", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property end_of_employment() As String
            Get
                Return ResourceManager.GetString("end_of_employment", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property end_of_staff_posting() As String
            Get
                Return ResourceManager.GetString("end_of_staff_posting", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property end_reason() As String
            Get
                Return ResourceManager.GetString("end_reason", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property end_string() As String
            Get
                Return ResourceManager.GetString("end_string", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property end_time() As String
            Get
                Return ResourceManager.GetString("end_time", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property enddate() As String
            Get
                Return ResourceManager.GetString("enddate", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property enddate_of_limited_contracts_must_be_after_the_startdate() As String
            Get
                Return ResourceManager.GetString("enddate_of_limited_contracts_must_be_after_the_startdate", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ended() As String
            Get
                Return ResourceManager.GetString("ended", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ended_by() As String
            Get
                Return ResourceManager.GetString("ended_by", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property english() As String
            Get
                Return ResourceManager.GetString("english", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property english_gb() As String
            Get
                Return ResourceManager.GetString("english_gb", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property english_us() As String
            Get
                Return ResourceManager.GetString("english_us", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property english_usa() As String
            Get
                Return ResourceManager.GetString("english_usa", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property enter_a_part_number_or_cancel_with_esc() As String
            Get
                Return ResourceManager.GetString("enter_a_part_number_or_cancel_with_esc", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property enter_filter_description() As String
            Get
                Return ResourceManager.GetString("enter_filter_description", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property enter_job_number() As String
            Get
                Return ResourceManager.GetString("enter_job_number", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property enter_number_call() As String
            Get
                Return ResourceManager.GetString("enter_number_call", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property enter_offer_number() As String
            Get
                Return ResourceManager.GetString("enter_offer_number", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property enter_payment() As String
            Get
                Return ResourceManager.GetString("enter_payment", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property enter_search_word() As String
            Get
                Return ResourceManager.GetString("enter_search_word", resourceCulture)
            End Get
        End Property

    End Class
End Namespace
