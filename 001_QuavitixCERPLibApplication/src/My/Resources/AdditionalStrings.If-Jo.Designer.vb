Namespace My.Resources

    Partial Public Class AdditionalStrings

        Public Shared ReadOnly Property if_you_remove_this_position_this_person_will_not_be_available_anymore() As String
            Get
                Return ResourceManager.GetString("if_you_remove_this_position_this_person_will_not_be_available_anymore", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property if_you_want_to_open_the_saved_xml_file() As String
            Get
                Return ResourceManager.GetString("if_you_want_to_open_the_saved_xml_file", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property if_you_want_to_save_the_template_before_closing_it() As String
            Get
                Return ResourceManager.GetString("if_you_want_to_save_the_template_before_closing_it", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property igz() As String
            Get
                Return ResourceManager.GetString("igz", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property impersonal_accounts() As String
            Get
                Return ResourceManager.GetString("impersonal_accounts", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property import() As String
            Get
                Return ResourceManager.GetString("import", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property import_and_scheme_update_were_successful() As String
            Get
                Return ResourceManager.GetString("import_and_scheme_update_were_successful", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property import_and_update_to_the_new_schema_was_not_completed_successfully() As String
            Get
                Return ResourceManager.GetString("import_and_update_to_the_new_schema_was_not_completed_successfully", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property import_jobframe_xml_file() As String
            Get
                Return ResourceManager.GetString("import_jobframe_xml_file", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property import_of_the_relevant_planning_data() As String
            Get
                Return ResourceManager.GetString("import_of_the_relevant_planning_data", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property import_performance_data() As String
            Get
                Return ResourceManager.GetString("import_performance_data", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property import_status() As String
            Get
                Return ResourceManager.GetString("import_status", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property important() As String
            Get
                Return ResourceManager.GetString("important", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property important_elements() As String
            Get
                Return ResourceManager.GetString("important_elements", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property importing_performance_data() As String
            Get
                Return ResourceManager.GetString("importing_performance_data", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property in_order() As String
            Get
                Return ResourceManager.GetString("in_order", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property in_progress() As String
            Get
                Return ResourceManager.GetString("in_progress", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property in_the_future_from_to() As String
            Get
                Return ResourceManager.GetString("in_the_future_from_to", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property in_use() As String
            Get
                Return ResourceManager.GetString("in_use", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property in_use_since() As String
            Get
                Return ResourceManager.GetString("in_use_since", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property inactive() As String
            Get
                Return ResourceManager.GetString("inactive", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property inbox() As String
            Get
                Return ResourceManager.GetString("inbox", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property incidental_expenses() As String
            Get
                Return ResourceManager.GetString("incidental_expenses", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property incidential_costs() As String
            Get
                Return ResourceManager.GetString("incidential_costs", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property income() As String
            Get
                Return ResourceManager.GetString("income", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property incomes() As String
            Get
                Return ResourceManager.GetString("incomes", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property incoming_call() As String
            Get
                Return ResourceManager.GetString("incoming_call", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property incoming_call_option() As String
            Get
                Return ResourceManager.GetString("incoming_call_option", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property incoming_caller() As String
            Get
                Return ResourceManager.GetString("incoming_caller", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property incoming_delivery() As String
            Get
                Return ResourceManager.GetString("incoming_delivery", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property incoming_goods() As String
            Get
                Return ResourceManager.GetString("incoming_goods", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property incoming_invoice() As String
            Get
                Return ResourceManager.GetString("incoming_invoice", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property incomplete() As String
            Get
                Return ResourceManager.GetString("incomplete", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property incomplete_report_data() As String
            Get
                Return ResourceManager.GetString("incomplete_report_data", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property incomplete_report_data2() As String
            Get
                Return ResourceManager.GetString("incomplete_report_data2", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property individual_price() As String
            Get
                Return ResourceManager.GetString("individual_price", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property industrial_surcharge_metal_electro_travel_time() As String
            Get
                Return ResourceManager.GetString("industrial_surcharge_metal_electro_travel_time", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property info() As String
            Get
                Return ResourceManager.GetString("info", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property info_1() As String
            Get
                Return ResourceManager.GetString("info_1", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property info_2() As String
            Get
                Return ResourceManager.GetString("info_2", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property info_about() As String
            Get
                Return ResourceManager.GetString("info_about", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property info_applicant_to_staff() As String
            Get
                Return ResourceManager.GetString("info_applicant_to_staff", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property information() As String
            Get
                Return ResourceManager.GetString("information", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property inherit_this_class_to_create_your_own_statistic() As String
            Get
                Return ResourceManager.GetString("inherit_this_class_to_create_your_own_statistic", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property inherited() As String
            Get
                Return ResourceManager.GetString("inherited", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property input_mask_00_00() As String
            Get
                Return ResourceManager.GetString("input_mask_00_00", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property input_type_persons_not_implemented() As String
            Get
                Return ResourceManager.GetString("input_type_persons_not_implemented", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property inser_employee_into_report_for_order_on_parameter1() As String
            Get
                Return ResourceManager.GetString("inser_employee_into_report_for_order_on_parameter1", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property insert_attachment() As String
            Get
                Return ResourceManager.GetString("insert_attachment", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property insert_destination_file() As String
            Get
                Return ResourceManager.GetString("insert_destination_file", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property insert_employee() As String
            Get
                Return ResourceManager.GetString("insert_employee", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property insert_payment() As String
            Get
                Return ResourceManager.GetString("insert_payment", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property insert_value_for_payment() As String
            Get
                Return ResourceManager.GetString("insert_value_for_payment", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Inserting_positions_is_currently_deactivated() As String
            Get
                Return ResourceManager.GetString("Inserting_positions_is_currently_deactivated", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property inspector() As String
            Get
                Return ResourceManager.GetString("inspector", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property INSRT_shortcut() As String
            Get
                Return ResourceManager.GetString("INSRT_shortcut", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property instruction_training() As String
            Get
                Return ResourceManager.GetString("instruction_training", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property insufficient_rights_to_change_job_schedule() As String
            Get
                Return ResourceManager.GetString("insufficient_rights_to_change_job_schedule", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property insufficient_rights_to_view_outgoing_invoices() As String
            Get
                Return ResourceManager.GetString("insufficient_rights_to_view_outgoing_invoices", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property integer_string() As String
            Get
                Return ResourceManager.GetString("integer_string", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property integrity() As String
            Get
                Return ResourceManager.GetString("integrity", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property interest_will_be_applied_to_open_invoice_values_only() As String
            Get
                Return ResourceManager.GetString("interest_will_be_applied_to_open_invoice_values_only", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property interface_style() As String
            Get
                Return ResourceManager.GetString("interface_style", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property interim() As String
            Get
                Return ResourceManager.GetString("interim", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property interim_final_report() As String
            Get
                Return ResourceManager.GetString("interim_final_report", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property interim_report_this_job() As String
            Get
                Return ResourceManager.GetString("interim_report_this_job", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property interim_result() As String
            Get
                Return ResourceManager.GetString("interim_result", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property internal_agency_staff() As String
            Get
                Return ResourceManager.GetString("internal_agency_staff", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property internal_cooperation() As String
            Get
                Return ResourceManager.GetString("internal_cooperation", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property internal_cost_unit() As String
            Get
                Return ResourceManager.GetString("internal_cost_unit", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property internal_cost_unit_2() As String
            Get
                Return ResourceManager.GetString("internal_cost_unit_2", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property internal_course_of_working_time() As String
            Get
                Return ResourceManager.GetString("internal_course_of_working_time", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property internal_external_personnel() As String
            Get
                Return ResourceManager.GetString("internal_external_personnel", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property internal_foreign_company() As String
            Get
                Return ResourceManager.GetString("internal_foreign_company", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property internal_subcontractor() As String
            Get
                Return ResourceManager.GetString("internal_subcontractor", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property interrupted() As String
            Get
                Return ResourceManager.GetString("interrupted", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property intervall_time_recording() As String
            Get
                Return ResourceManager.GetString("intervall_time_recording", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Invalid_accounting_type() As String
            Get
                Return ResourceManager.GetString("Invalid_accounting_type", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property invalid_away_time() As String
            Get
                Return ResourceManager.GetString("invalid_away_time", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property invalid_contract() As String
            Get
                Return ResourceManager.GetString("invalid_contract", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property invalid_entry() As String
            Get
                Return ResourceManager.GetString("invalid_entry", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property invalid_input() As String
            Get
                Return ResourceManager.GetString("invalid_input", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property invalid_order_or_person() As String
            Get
                Return ResourceManager.GetString("invalid_order_or_person", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property invalid_shift_schedule() As String
            Get
                Return ResourceManager.GetString("invalid_shift_schedule", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property invalid_time_data_given() As String
            Get
                Return ResourceManager.GetString("invalid_time_data_given", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property inventory_management_article() As String
            Get
                Return ResourceManager.GetString("inventory_management_article", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property inventory_number() As String
            Get
                Return ResourceManager.GetString("inventory_number", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property investigation() As String
            Get
                Return ResourceManager.GetString("investigation", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property invitation() As String
            Get
                Return ResourceManager.GetString("invitation", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property invitation_s() As String
            Get
                Return ResourceManager.GetString("invitation_s", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property invoice() As String
            Get
                Return ResourceManager.GetString("invoice", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property invoice_already_accounted() As String
            Get
                Return ResourceManager.GetString("invoice_already_accounted", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property invoice_already_accounted_can_not_be_changed() As String
            Get
                Return ResourceManager.GetString("invoice_already_accounted_can_not_be_changed", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property invoice_already_accounted_can_not_be_changed_except_payments() As String
            Get
                Return ResourceManager.GetString("invoice_already_accounted_can_not_be_changed_except_payments", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property invoice_already_accounted_no_edit_possible() As String
            Get
                Return ResourceManager.GetString("invoice_already_accounted_no_edit_possible", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property invoice_already_canceled_can_not_be_changed() As String
            Get
                Return ResourceManager.GetString("invoice_already_canceled_can_not_be_changed", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Invoice_already_cancelled() As String
            Get
                Return ResourceManager.GetString("Invoice_already_cancelled", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property invoice_already_sent() As String
            Get
                Return ResourceManager.GetString("invoice_already_sent", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property invoice_balance() As String
            Get
                Return ResourceManager.GetString("invoice_balance", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property invoice_cancel_document() As String
            Get
                Return ResourceManager.GetString("invoice_cancel_document", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property invoice_canceled() As String
            Get
                Return ResourceManager.GetString("invoice_canceled", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property invoice_cancellation() As String
            Get
                Return ResourceManager.GetString("invoice_cancellation", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Invoice_cancellation_already_accounted() As String
            Get
                Return ResourceManager.GetString("Invoice_cancellation_already_accounted", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property invoice_cancellation_not_supported() As String
            Get
                Return ResourceManager.GetString("invoice_cancellation_not_supported", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property invoice_cancellation2() As String
            Get
                Return ResourceManager.GetString("invoice_cancellation2", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property invoice_cancelled() As String
            Get
                Return ResourceManager.GetString("invoice_cancelled", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property invoice_copies() As String
            Get
                Return ResourceManager.GetString("invoice_copies", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property invoice_copy() As String
            Get
                Return ResourceManager.GetString("invoice_copy", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property invoice_correction() As String
            Get
                Return ResourceManager.GetString("invoice_correction", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property invoice_correction_cancellation() As String
            Get
                Return ResourceManager.GetString("invoice_correction_cancellation", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property invoice_credit() As String
            Get
                Return ResourceManager.GetString("invoice_credit", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property invoice_credit_date() As String
            Get
                Return ResourceManager.GetString("invoice_credit_date", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property invoice_credit_number() As String
            Get
                Return ResourceManager.GetString("invoice_credit_number", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property invoice_date() As String
            Get
                Return ResourceManager.GetString("invoice_date", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Invoice_discarded_by_user_message() As String
            Get
                Return ResourceManager.GetString("Invoice_discarded_by_user_message", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property invoice_document() As String
            Get
                Return ResourceManager.GetString("invoice_document", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property invoice_documents() As String
            Get
                Return ResourceManager.GetString("invoice_documents", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property invoice_export_and_send_dialog() As String
            Get
                Return ResourceManager.GetString("invoice_export_and_send_dialog", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property invoice_export_and_send_dialog_title() As String
            Get
                Return ResourceManager.GetString("invoice_export_and_send_dialog_title", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property invoice_export_failed_warning() As String
            Get
                Return ResourceManager.GetString("invoice_export_failed_warning", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property invoice_export_successfull_message() As String
            Get
                Return ResourceManager.GetString("invoice_export_successfull_message", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property invoice_export_successfull_title() As String
            Get
                Return ResourceManager.GetString("invoice_export_successfull_title", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property invoice_from() As String
            Get
                Return ResourceManager.GetString("invoice_from", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property invoice_gross_open() As String
            Get
                Return ResourceManager.GetString("invoice_gross_open", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property invoice_incoming() As String
            Get
                Return ResourceManager.GetString("invoice_incoming", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Invoice_Incoming_Dialogmessage_change_bank_account() As String
            Get
                Return ResourceManager.GetString("Invoice_Incoming_Dialogmessage_change_bank_account", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Invoice_Incoming_Dialogmessage_vendor_no_default_bank_account() As String
            Get
                Return ResourceManager.GetString("Invoice_Incoming_Dialogmessage_vendor_no_default_bank_account", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Invoice_Incoming_Dialogmessage_vendor_no_default_bank_account_Part2() As String
            Get
                Return ResourceManager.GetString("Invoice_Incoming_Dialogmessage_vendor_no_default_bank_account_Part2", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Invoice_Incoming_Errormessage_Accounting_positions_with_costcenters_vendor_cant_be_changed() As String
            Get
                Return ResourceManager.GetString("Invoice_Incoming_Errormessage_Accounting_positions_with_costcenters_vendor_cant_be_changed", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Invoice_Incoming_Errormessage_Already_booked_Part1() As String
            Get
                Return ResourceManager.GetString("Invoice_Incoming_Errormessage_Already_booked_Part1", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Invoice_Incoming_Errormessage_Already_booked_Part2() As String
            Get
                Return ResourceManager.GetString("Invoice_Incoming_Errormessage_Already_booked_Part2", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Invoice_Incoming_Errormessage_creditor_invalid_vat_class() As String
            Get
                Return ResourceManager.GetString("Invoice_Incoming_Errormessage_creditor_invalid_vat_class", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Invoice_Incoming_Errormessage_creditor_invalid_vat_class_title() As String
            Get
                Return ResourceManager.GetString("Invoice_Incoming_Errormessage_creditor_invalid_vat_class_title", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Invoice_Incoming_Errormessage_Invalid_Configuration() As String
            Get
                Return ResourceManager.GetString("Invoice_Incoming_Errormessage_Invalid_Configuration", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Invoice_Incoming_Errormessage_Invalid_Configuration_Part2() As String
            Get
                Return ResourceManager.GetString("Invoice_Incoming_Errormessage_Invalid_Configuration_Part2", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Invoice_Incoming_Errormessage_invalid_vat_class_Part1() As String
            Get
                Return ResourceManager.GetString("Invoice_Incoming_Errormessage_invalid_vat_class_Part1", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Invoice_Incoming_Errormessage_invalid_vat_class_Part2() As String
            Get
                Return ResourceManager.GetString("Invoice_Incoming_Errormessage_invalid_vat_class_Part2", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Invoice_Incoming_Errormessage_invalid_vat_class_Part3() As String
            Get
                Return ResourceManager.GetString("Invoice_Incoming_Errormessage_invalid_vat_class_Part3", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Invoice_Incoming_Errormessage_missing_costcenters_for_positions() As String
            Get
                Return ResourceManager.GetString("Invoice_Incoming_Errormessage_missing_costcenters_for_positions", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Invoice_Incoming_Errormessage_missing_expenses_account_for_positions() As String
            Get
                Return ResourceManager.GetString("Invoice_Incoming_Errormessage_missing_expenses_account_for_positions", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property invoice_mail_will_be_used_to_send_this_invoice() As String
            Get
                Return ResourceManager.GetString("invoice_mail_will_be_used_to_send_this_invoice", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property invoice_mode_detailed_recording() As String
            Get
                Return ResourceManager.GetString("invoice_mode_detailed_recording", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property invoice_mode_easy_recording() As String
            Get
                Return ResourceManager.GetString("invoice_mode_easy_recording", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property invoice_not_accounted() As String
            Get
                Return ResourceManager.GetString("invoice_not_accounted", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property invoice_not_canceled() As String
            Get
                Return ResourceManager.GetString("invoice_not_canceled", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property invoice_not_cancelled() As String
            Get
                Return ResourceManager.GetString("invoice_not_cancelled", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property invoice_not_send_via_email() As String
            Get
                Return ResourceManager.GetString("invoice_not_send_via_email", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property invoice_not_sent() As String
            Get
                Return ResourceManager.GetString("invoice_not_sent", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property invoice_number() As String
            Get
                Return ResourceManager.GetString("invoice_number", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property invoice_number_already_taken() As String
            Get
                Return ResourceManager.GetString("invoice_number_already_taken", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property invoice_object_description() As String
            Get
                Return ResourceManager.GetString("invoice_object_description", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property invoice_object_type() As String
            Get
                Return ResourceManager.GetString("invoice_object_type", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property invoice_outgoing_options() As String
            Get
                Return ResourceManager.GetString("invoice_outgoing_options", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Invoice_Outgoing_Warnmessage_For_cancellation_open_invoice() As String
            Get
                Return ResourceManager.GetString("Invoice_Outgoing_Warnmessage_For_cancellation_open_invoice", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Invoice_Outgoing_YesNoMessage_actiondelete_Part1() As String
            Get
                Return ResourceManager.GetString("Invoice_Outgoing_YesNoMessage_actiondelete_Part1", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property invoice_paid() As String
            Get
                Return ResourceManager.GetString("invoice_paid", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property invoice_partpayment() As String
            Get
                Return ResourceManager.GetString("invoice_partpayment", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property invoice_partpayment_cancellation() As String
            Get
                Return ResourceManager.GetString("invoice_partpayment_cancellation", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property invoice_payments_can_not_be_edited() As String
            Get
                Return ResourceManager.GetString("invoice_payments_can_not_be_edited", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property invoice_positions() As String
            Get
                Return ResourceManager.GetString("invoice_positions", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property invoice_receipt() As String
            Get
                Return ResourceManager.GetString("invoice_receipt", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property invoice_receipt_description() As String
            Get
                Return ResourceManager.GetString("invoice_receipt_description", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property invoice_receipt_object_type() As String
            Get
                Return ResourceManager.GetString("invoice_receipt_object_type", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property invoice_receipt_registry_key_name() As String
            Get
                Return ResourceManager.GetString("invoice_receipt_registry_key_name", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property invoice_registry_key_name() As String
            Get
                Return ResourceManager.GetString("invoice_registry_key_name", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property invoice_send_via_email() As String
            Get
                Return ResourceManager.GetString("invoice_send_via_email", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property invoice_sum() As String
            Get
                Return ResourceManager.GetString("invoice_sum", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property invoice_sum_brutto() As String
            Get
                Return ResourceManager.GetString("invoice_sum_brutto", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property invoice_sum_netto() As String
            Get
                Return ResourceManager.GetString("invoice_sum_netto", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property invoice_sum_open() As String
            Get
                Return ResourceManager.GetString("invoice_sum_open", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property invoice_sum_paid() As String
            Get
                Return ResourceManager.GetString("invoice_sum_paid", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property invoice_sum_reduction() As String
            Get
                Return ResourceManager.GetString("invoice_sum_reduction", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property invoice_sum_tax() As String
            Get
                Return ResourceManager.GetString("invoice_sum_tax", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property invoice_terms_days_netto() As String
            Get
                Return ResourceManager.GetString("invoice_terms_days_netto", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property invoice_terms_days_skonto() As String
            Get
                Return ResourceManager.GetString("invoice_terms_days_skonto", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property invoice_terms_skontofactor() As String
            Get
                Return ResourceManager.GetString("invoice_terms_skontofactor", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property invoice_to() As String
            Get
                Return ResourceManager.GetString("invoice_to", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property invoice_was_canceled() As String
            Get
                Return ResourceManager.GetString("invoice_was_canceled", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property invoice2() As String
            Get
                Return ResourceManager.GetString("invoice2", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property invoice3() As String
            Get
                Return ResourceManager.GetString("invoice3", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property invoiced_for() As String
            Get
                Return ResourceManager.GetString("invoiced_for", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property invoices() As String
            Get
                Return ResourceManager.GetString("invoices", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property invoicing() As String
            Get
                Return ResourceManager.GetString("invoicing", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property is_closed() As String
            Get
                Return ResourceManager.GetString("is_closed", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property is_credit() As String
            Get
                Return ResourceManager.GetString("is_credit", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property is_disease() As String
            Get
                Return ResourceManager.GetString("is_disease", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property is_holiday() As String
            Get
                Return ResourceManager.GetString("is_holiday", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property is_personal_leasing() As String
            Get
                Return ResourceManager.GetString("is_personal_leasing", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property is_running() As String
            Get
                Return ResourceManager.GetString("is_running", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property is_still_running() As String
            Get
                Return ResourceManager.GetString("is_still_running", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property issued() As String
            Get
                Return ResourceManager.GetString("issued", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property item_price() As String
            Get
                Return ResourceManager.GetString("item_price", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property items_were_posted_to_stock() As String
            Get
                Return ResourceManager.GetString("items_were_posted_to_stock", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property january() As String
            Get
                Return ResourceManager.GetString("january", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property job() As String
            Get
                Return ResourceManager.GetString("job", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property job_accounted() As String
            Get
                Return ResourceManager.GetString("job_accounted", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property job_bonus() As String
            Get
                Return ResourceManager.GetString("job_bonus", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property job_bonus_2() As String
            Get
                Return ResourceManager.GetString("job_bonus_2", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property job_cannot_be_saved_jobumber_duplicate() As String
            Get
                Return ResourceManager.GetString("job_cannot_be_saved_jobumber_duplicate", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property job_cannot_be_saved_without_jobnumber() As String
            Get
                Return ResourceManager.GetString("job_cannot_be_saved_without_jobnumber", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property job_code() As String
            Get
                Return ResourceManager.GetString("job_code", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property job_confirmations() As String
            Get
                Return ResourceManager.GetString("job_confirmations", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property job_documentation() As String
            Get
                Return ResourceManager.GetString("job_documentation", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property job_emphasized() As String
            Get
                Return ResourceManager.GetString("job_emphasized", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property job_emphasized_upper_case() As String
            Get
                Return ResourceManager.GetString("job_emphasized_upper_case", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property job_flat_rate() As String
            Get
                Return ResourceManager.GetString("job_flat_rate", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property job_id() As String
            Get
                Return ResourceManager.GetString("job_id", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property job_imported() As String
            Get
                Return ResourceManager.GetString("job_imported", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property job_inspector() As String
            Get
                Return ResourceManager.GetString("job_inspector", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property job_invoice_sum() As String
            Get
                Return ResourceManager.GetString("job_invoice_sum", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property job_location() As String
            Get
                Return ResourceManager.GetString("job_location", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property job_needs_client_before_save() As String
            Get
                Return ResourceManager.GetString("job_needs_client_before_save", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property job_needs_location_before_save() As String
            Get
                Return ResourceManager.GetString("job_needs_location_before_save", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property job_number() As String
            Get
                Return ResourceManager.GetString("job_number", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property job_offer() As String
            Get
                Return ResourceManager.GetString("job_offer", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property job_offer_2() As String
            Get
                Return ResourceManager.GetString("job_offer_2", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property job_offer_date() As String
            Get
                Return ResourceManager.GetString("job_offer_date", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property job_part_statistic() As String
            Get
                Return ResourceManager.GetString("job_part_statistic", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property job_planning() As String
            Get
                Return ResourceManager.GetString("job_planning", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property job_project() As String
            Get
                Return ResourceManager.GetString("job_project", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property job_project_number() As String
            Get
                Return ResourceManager.GetString("job_project_number", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property job_project_title() As String
            Get
                Return ResourceManager.GetString("job_project_title", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property job_reference() As String
            Get
                Return ResourceManager.GetString("job_reference", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property job_schedule_from_to() As String
            Get
                Return ResourceManager.GetString("job_schedule_from_to", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property job_settings() As String
            Get
                Return ResourceManager.GetString("job_settings", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property job_start_date() As String
            Get
                Return ResourceManager.GetString("job_start_date", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property job_title() As String
            Get
                Return ResourceManager.GetString("job_title", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property job_title_2() As String
            Get
                Return ResourceManager.GetString("job_title_2", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property job_type_name() As String
            Get
                Return ResourceManager.GetString("job_type_name", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property job_volume() As String
            Get
                Return ResourceManager.GetString("job_volume", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property job_with_article() As String
            Get
                Return ResourceManager.GetString("job_with_article", resourceCulture)
            End Get
        End Property

    End Class
End Namespace
