Namespace My.Resources

    Partial Public Class AdditionalStrings

        Public Shared ReadOnly Property available_recipients() As String
            Get
                Return ResourceManager.GetString("available_recipients", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property available_unitl() As String
            Get
                Return ResourceManager.GetString("available_unitl", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property avax_staff_id() As String
            Get
                Return ResourceManager.GetString("avax_staff_id", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property avax_vendor_id() As String
            Get
                Return ResourceManager.GetString("avax_vendor_id", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property average() As String
            Get
                Return ResourceManager.GetString("average", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property average_per_day() As String
            Get
                Return ResourceManager.GetString("average_per_day", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property average_satisfied_index() As String
            Get
                Return ResourceManager.GetString("average_satisfied_index", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property away_time_already_existing() As String
            Get
                Return ResourceManager.GetString("away_time_already_existing", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property away_time_schedule() As String
            Get
                Return ResourceManager.GetString("away_time_schedule", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property azk_write_off_end_of_contract() As String
            Get
                Return ResourceManager.GetString("azk_write_off_end_of_contract", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property back_to_partner() As String
            Get
                Return ResourceManager.GetString("back_to_partner", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property backing_up_the_database_before_updating() As String
            Get
                Return ResourceManager.GetString("backing_up_the_database_before_updating", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property backup() As String
            Get
                Return ResourceManager.GetString("backup", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property backup_is_executed() As String
            Get
                Return ResourceManager.GetString("backup_is_executed", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property backup_of_database_has_been_completed() As String
            Get
                Return ResourceManager.GetString("backup_of_database_has_been_completed", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property backup_service_add_on_module() As String
            Get
                Return ResourceManager.GetString("backup_service_add_on_module", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property backup_successfull() As String
            Get
                Return ResourceManager.GetString("backup_successfull", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property backup_was_not_completed_successfully() As String
            Get
                Return ResourceManager.GetString("backup_was_not_completed_successfully", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property balance_account_total() As String
            Get
                Return ResourceManager.GetString("balance_account_total", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property balance_credit() As String
            Get
                Return ResourceManager.GetString("balance_credit", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property balance_debit() As String
            Get
                Return ResourceManager.GetString("balance_debit", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property balance_debit_credit() As String
            Get
                Return ResourceManager.GetString("balance_debit_credit", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property balance_of_all_invoices() As String
            Get
                Return ResourceManager.GetString("balance_of_all_invoices", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property balance_of_selected_invoices() As String
            Get
                Return ResourceManager.GetString("balance_of_selected_invoices", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property balance_type() As String
            Get
                Return ResourceManager.GetString("balance_type", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property bank_account() As String
            Get
                Return ResourceManager.GetString("bank_account", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property bank_code_number() As String
            Get
                Return ResourceManager.GetString("bank_code_number", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property bank_code_number_short() As String
            Get
                Return ResourceManager.GetString("bank_code_number_short", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property bank_id() As String
            Get
                Return ResourceManager.GetString("bank_id", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property bank_name() As String
            Get
                Return ResourceManager.GetString("bank_name", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property bap() As String
            Get
                Return ResourceManager.GetString("bap", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property base_type() As String
            Get
                Return ResourceManager.GetString("base_type", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property base_type_for_new_jobs() As String
            Get
                Return ResourceManager.GetString("base_type_for_new_jobs", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property base_view_more_lines() As String
            Get
                Return ResourceManager.GetString("base_view_more_lines", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property base_wage_salary() As String
            Get
                Return ResourceManager.GetString("base_wage_salary", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property basic_catalog() As String
            Get
                Return ResourceManager.GetString("basic_catalog", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property basic_contract() As String
            Get
                Return ResourceManager.GetString("basic_contract", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property basic_data() As String
            Get
                Return ResourceManager.GetString("basic_data", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Batch_number() As String
            Get
                Return ResourceManager.GetString("Batch_number", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property begin_of_analysis() As String
            Get
                Return ResourceManager.GetString("begin_of_analysis", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property begin_of_staff_posting() As String
            Get
                Return ResourceManager.GetString("begin_of_staff_posting", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property begin_today() As String
            Get
                Return ResourceManager.GetString("begin_today", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property benefit() As String
            Get
                Return ResourceManager.GetString("benefit", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property best_result() As String
            Get
                Return ResourceManager.GetString("best_result", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property best_survey() As String
            Get
                Return ResourceManager.GetString("best_survey", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property better_as() As String
            Get
                Return ResourceManager.GetString("better_as", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property better_or_equal() As String
            Get
                Return ResourceManager.GetString("better_or_equal", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property BIC() As String
            Get
                Return ResourceManager.GetString("BIC", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property BIC_SWIFT() As String
            Get
                Return ResourceManager.GetString("BIC_SWIFT", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property billed_jobs() As String
            Get
                Return ResourceManager.GetString("billed_jobs", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property billing_no_entry_can_be_made_in_the_database_for_the_specified_billing_category_The_settled_service_objects_are_not_changed() As String
            Get
                Return ResourceManager.GetString("billing_no_entry_can_be_made_in_the_database_for_the_specified_billing_category_The_s" &
                        "ettled_service_objects_are_not_changed", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property billing_position_automatic_due() As String
            Get
                Return ResourceManager.GetString("billing_position_automatic_due", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property billing_position_manual_accouting() As String
            Get
                Return ResourceManager.GetString("billing_position_manual_accouting", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property billing_positions() As String
            Get
                Return ResourceManager.GetString("billing_positions", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property birthday() As String
            Get
                Return ResourceManager.GetString("birthday", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property birthday_for_display() As String
            Get
                Return ResourceManager.GetString("birthday_for_display", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property birthday_from_applicant() As String
            Get
                Return ResourceManager.GetString("birthday_from_applicant", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property birthday_of() As String
            Get
                Return ResourceManager.GetString("birthday_of", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property birthdays_applicants() As String
            Get
                Return ResourceManager.GetString("birthdays_applicants", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property birthdays_contacts() As String
            Get
                Return ResourceManager.GetString("birthdays_contacts", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property birthdays_staff() As String
            Get
                Return ResourceManager.GetString("birthdays_staff", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property birthname() As String
            Get
                Return ResourceManager.GetString("birthname", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property birthplace() As String
            Get
                Return ResourceManager.GetString("birthplace", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property blue() As String
            Get
                Return ResourceManager.GetString("blue", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property bonus() As String
            Get
                Return ResourceManager.GetString("bonus", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property bonus_excess_hours() As String
            Get
                Return ResourceManager.GetString("bonus_excess_hours", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property bonus_excess_surcharge_branch() As String
            Get
                Return ResourceManager.GetString("bonus_excess_surcharge_branch", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property bonus_for_working_hour() As String
            Get
                Return ResourceManager.GetString("bonus_for_working_hour", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property book_out() As String
            Get
                Return ResourceManager.GetString("book_out", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property book_payment_receipt() As String
            Get
                Return ResourceManager.GetString("book_payment_receipt", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property book_to() As String
            Get
                Return ResourceManager.GetString("book_to", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property book_value() As String
            Get
                Return ResourceManager.GetString("book_value", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property booked() As String
            Get
                Return ResourceManager.GetString("booked", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Booking() As String
            Get
                Return ResourceManager.GetString("Booking", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property booking_date() As String
            Get
                Return ResourceManager.GetString("booking_date", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property booking_finished_state() As String
            Get
                Return ResourceManager.GetString("booking_finished_state", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property booking_open_state() As String
            Get
                Return ResourceManager.GetString("booking_open_state", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property booking_year() As String
            Get
                Return ResourceManager.GetString("booking_year", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property booking_years_from_to_corrected() As String
            Get
                Return ResourceManager.GetString("booking_years_from_to_corrected", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property bracktes_hour_one_year() As String
            Get
                Return ResourceManager.GetString("bracktes_hour_one_year", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property bracktes_hour_zero_month() As String
            Get
                Return ResourceManager.GetString("bracktes_hour_zero_month", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property branch() As String
            Get
                Return ResourceManager.GetString("branch", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property branch_from() As String
            Get
                Return ResourceManager.GetString("branch_from", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property break() As String
            Get
                Return ResourceManager.GetString("break", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property break_bonus() As String
            Get
                Return ResourceManager.GetString("break_bonus", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property break_fillup_minimum_wage() As String
            Get
                Return ResourceManager.GetString("break_fillup_minimum_wage", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property break_holiday_bonus() As String
            Get
                Return ResourceManager.GetString("break_holiday_bonus", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property break_holiday_surcharge() As String
            Get
                Return ResourceManager.GetString("break_holiday_surcharge", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property break_night_shift_bonus() As String
            Get
                Return ResourceManager.GetString("break_night_shift_bonus", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property break_night_shift_bonus_core() As String
            Get
                Return ResourceManager.GetString("break_night_shift_bonus_core", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property break_night_shift_surcharge() As String
            Get
                Return ResourceManager.GetString("break_night_shift_surcharge", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property break_rules() As String
            Get
                Return ResourceManager.GetString("break_rules", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property break_saturday_bonus() As String
            Get
                Return ResourceManager.GetString("break_saturday_bonus", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property break_saturday_surcharge() As String
            Get
                Return ResourceManager.GetString("break_saturday_surcharge", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property break_sunday_surcharge() As String
            Get
                Return ResourceManager.GetString("break_sunday_surcharge", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property break_time() As String
            Get
                Return ResourceManager.GetString("break_time", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property breaktime() As String
            Get
                Return ResourceManager.GetString("breaktime", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property brek_sunday_bonus() As String
            Get
                Return ResourceManager.GetString("brek_sunday_bonus", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property bulk() As String
            Get
                Return ResourceManager.GetString("bulk", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property bulk_letter() As String
            Get
                Return ResourceManager.GetString("bulk_letter", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property bulk_mail() As String
            Get
                Return ResourceManager.GetString("bulk_mail", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property business() As String
            Get
                Return ResourceManager.GetString("business", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property business_1() As String
            Get
                Return ResourceManager.GetString("business_1", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property business_2() As String
            Get
                Return ResourceManager.GetString("business_2", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property busy() As String
            Get
                Return ResourceManager.GetString("busy", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property by() As String
            Get
                Return ResourceManager.GetString("by", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property by_our_company() As String
            Get
                Return ResourceManager.GetString("by_our_company", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Bytes() As String
            Get
                Return ResourceManager.GetString("Bytes", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property bz_level() As String
            Get
                Return ResourceManager.GetString("bz_level", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property calculate_monthyl_working_hours() As String
            Get
                Return ResourceManager.GetString("calculate_monthyl_working_hours", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property calculation() As String
            Get
                Return ResourceManager.GetString("calculation", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property calculation_benefits() As String
            Get
                Return ResourceManager.GetString("calculation_benefits", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property calculation_from_p() As String
            Get
                Return ResourceManager.GetString("calculation_from_p", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property calculation_of_statistics_data() As String
            Get
                Return ResourceManager.GetString("calculation_of_statistics_data", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property calculation2() As String
            Get
                Return ResourceManager.GetString("calculation2", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property calendar_was_locked_due_to_workflow_processes() As String
            Get
                Return ResourceManager.GetString("calendar_was_locked_due_to_workflow_processes", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property calendar_week() As String
            Get
                Return ResourceManager.GetString("calendar_week", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property calendar_week_short() As String
            Get
                Return ResourceManager.GetString("calendar_week_short", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property calendar_week_shortcut() As String
            Get
                Return ResourceManager.GetString("calendar_week_shortcut", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property calendar_year_x() As String
            Get
                Return ResourceManager.GetString("calendar_year_x", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property calender_reminder_service() As String
            Get
                Return ResourceManager.GetString("calender_reminder_service", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property calibration() As String
            Get
                Return ResourceManager.GetString("calibration", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property call_ended() As String
            Get
                Return ResourceManager.GetString("call_ended", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property call_order_type() As String
            Get
                Return ResourceManager.GetString("call_order_type", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property call_settings() As String
            Get
                Return ResourceManager.GetString("call_settings", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property call_type_for_calls() As String
            Get
                Return ResourceManager.GetString("call_type_for_calls", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property campaign() As String
            Get
                Return ResourceManager.GetString("campaign", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property campaign_create_bulk_letter() As String
            Get
                Return ResourceManager.GetString("campaign_create_bulk_letter", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property campaign_create_bulk_mail() As String
            Get
                Return ResourceManager.GetString("campaign_create_bulk_mail", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property campaign_end() As String
            Get
                Return ResourceManager.GetString("campaign_end", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property campaign_execute_confirm_text() As String
            Get
                Return ResourceManager.GetString("campaign_execute_confirm_text", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property campaign_execution() As String
            Get
                Return ResourceManager.GetString("campaign_execution", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property campaign_execution_created_document_for_user_p() As String
            Get
                Return ResourceManager.GetString("campaign_execution_created_document_for_user_p", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property campaign_execution_mail_in_outbox_for_contact_p() As String
            Get
                Return ResourceManager.GetString("campaign_execution_mail_in_outbox_for_contact_p", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property campaign_execution_skipped_due_to_invalid_email() As String
            Get
                Return ResourceManager.GetString("campaign_execution_skipped_due_to_invalid_email", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Campaign_name() As String
            Get
                Return ResourceManager.GetString("Campaign_name", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property campaign_selector_template_change_text() As String
            Get
                Return ResourceManager.GetString("campaign_selector_template_change_text", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property campaign_start() As String
            Get
                Return ResourceManager.GetString("campaign_start", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property cancel() As String
            Get
                Return ResourceManager.GetString("cancel", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property cancel_archiving() As String
            Get
                Return ResourceManager.GetString("cancel_archiving", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property cancel_date() As String
            Get
                Return ResourceManager.GetString("cancel_date", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property cancel_invoice_creation() As String
            Get
                Return ResourceManager.GetString("cancel_invoice_creation", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property cancel_number() As String
            Get
                Return ResourceManager.GetString("cancel_number", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property cancel_this_invoice() As String
            Get
                Return ResourceManager.GetString("cancel_this_invoice", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Cancel_verb() As String
            Get
                Return ResourceManager.GetString("Cancel_verb", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property canceled() As String
            Get
                Return ResourceManager.GetString("canceled", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property canceling_action() As String
            Get
                Return ResourceManager.GetString("canceling_action", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property cancellation() As String
            Get
                Return ResourceManager.GetString("cancellation", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property cancellation_already_accounted() As String
            Get
                Return ResourceManager.GetString("cancellation_already_accounted", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property cancellation_booked() As String
            Get
                Return ResourceManager.GetString("cancellation_booked", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property cancellation_not_accounted() As String
            Get
                Return ResourceManager.GetString("cancellation_not_accounted", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property cancellation_not_supported_by_invoice_type() As String
            Get
                Return ResourceManager.GetString("cancellation_not_supported_by_invoice_type", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property cancellation_not_supported_by_invoice_type_title() As String
            Get
                Return ResourceManager.GetString("cancellation_not_supported_by_invoice_type_title", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property cancelled() As String
            Get
                Return ResourceManager.GetString("cancelled", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property cancelled_with_brackets() As String
            Get
                Return ResourceManager.GetString("cancelled_with_brackets", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property cannot_open_element_from_here() As String
            Get
                Return ResourceManager.GetString("cannot_open_element_from_here", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property cannot_remove_first_revision_from_job() As String
            Get
                Return ResourceManager.GetString("cannot_remove_first_revision_from_job", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property cannot_remove_person_becaus_this_revision_contains_performance_data() As String
            Get
                Return ResourceManager.GetString("cannot_remove_person_becaus_this_revision_contains_performance_data", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property caption_delete() As String
            Get
                Return ResourceManager.GetString("caption_delete", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property caption_edit() As String
            Get
                Return ResourceManager.GetString("caption_edit", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property caption_new() As String
            Get
                Return ResourceManager.GetString("caption_new", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property capture_schedule_two_shifts() As String
            Get
                Return ResourceManager.GetString("capture_schedule_two_shifts", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property car_owner() As String
            Get
                Return ResourceManager.GetString("car_owner", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property car_travel() As String
            Get
                Return ResourceManager.GetString("car_travel", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property car_type() As String
            Get
                Return ResourceManager.GetString("car_type", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property card_validation_code() As String
            Get
                Return ResourceManager.GetString("card_validation_code", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property carrier() As String
            Get
                Return ResourceManager.GetString("carrier", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property carrier_detailed_info() As String
            Get
                Return ResourceManager.GetString("carrier_detailed_info", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property carry_on_applicant() As String
            Get
                Return ResourceManager.GetString("carry_on_applicant", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property cash_discount() As String
            Get
                Return ResourceManager.GetString("cash_discount", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property catalog() As String
            Get
                Return ResourceManager.GetString("catalog", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property catalog_nr() As String
            Get
                Return ResourceManager.GetString("catalog_nr", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property catalogue_id() As String
            Get
                Return ResourceManager.GetString("catalogue_id", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property catalogue_type() As String
            Get
                Return ResourceManager.GetString("catalogue_type", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property category() As String
            Get
                Return ResourceManager.GetString("category", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property category_description() As String
            Get
                Return ResourceManager.GetString("category_description", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property category_hours_quota_factor() As String
            Get
                Return ResourceManager.GetString("category_hours_quota_factor", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property category_hours_worked_factor() As String
            Get
                Return ResourceManager.GetString("category_hours_worked_factor", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property category_symbol() As String
            Get
                Return ResourceManager.GetString("category_symbol", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property category_wage_type() As String
            Get
                Return ResourceManager.GetString("category_wage_type", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property cause_of_failure() As String
            Get
                Return ResourceManager.GetString("cause_of_failure", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property CC() As String
            Get
                Return ResourceManager.GetString("CC", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property centimeters_shortcut() As String
            Get
                Return ResourceManager.GetString("centimeters_shortcut", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property central_system_paths() As String
            Get
                Return ResourceManager.GetString("central_system_paths", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property certificate_of_conduct_number() As String
            Get
                Return ResourceManager.GetString("certificate_of_conduct_number", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property certificate_s() As String
            Get
                Return ResourceManager.GetString("certificate_s", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Change_accounting_mode() As String
            Get
                Return ResourceManager.GetString("Change_accounting_mode", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property change_base_type() As String
            Get
                Return ResourceManager.GetString("change_base_type", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property change_by() As String
            Get
                Return ResourceManager.GetString("change_by", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property change_company_assignment() As String
            Get
                Return ResourceManager.GetString("change_company_assignment", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property change_contract() As String
            Get
                Return ResourceManager.GetString("change_contract", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property change_date() As String
            Get
                Return ResourceManager.GetString("change_date", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property change_failed_document_already_created() As String
            Get
                Return ResourceManager.GetString("change_failed_document_already_created", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property change_invoice_mode_payments_will_be_lost() As String
            Get
                Return ResourceManager.GetString("change_invoice_mode_payments_will_be_lost", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property change_invoice_mode_positions_get_lost_warning() As String
            Get
                Return ResourceManager.GetString("change_invoice_mode_positions_get_lost_warning", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property change_on() As String
            Get
                Return ResourceManager.GetString("change_on", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property change_reason() As String
            Get
                Return ResourceManager.GetString("change_reason", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property change_settings() As String
            Get
                Return ResourceManager.GetString("change_settings", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property change_value() As String
            Get
                Return ResourceManager.GetString("change_value", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property changed_by() As String
            Get
                Return ResourceManager.GetString("changed_by", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property changed_by_2() As String
            Get
                Return ResourceManager.GetString("changed_by_2", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property changed_on() As String
            Get
                Return ResourceManager.GetString("changed_on", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Check_configuration_of_accounting_module() As String
            Get
                Return ResourceManager.GetString("Check_configuration_of_accounting_module", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property check_date() As String
            Get
                Return ResourceManager.GetString("check_date", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property check_licence() As String
            Get
                Return ResourceManager.GetString("check_licence", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property check_location() As String
            Get
                Return ResourceManager.GetString("check_location", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property check_report_contents() As String
            Get
                Return ResourceManager.GetString("check_report_contents", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property check_report_from() As String
            Get
                Return ResourceManager.GetString("check_report_from", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property checked() As String
            Get
                Return ResourceManager.GetString("checked", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property checked_i_O() As String
            Get
                Return ResourceManager.GetString("checked_i_O", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property checked_not_ok_reason() As String
            Get
                Return ResourceManager.GetString("checked_not_ok_reason", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property checked_not_okay() As String
            Get
                Return ResourceManager.GetString("checked_not_okay", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property checked_ok() As String
            Get
                Return ResourceManager.GetString("checked_ok", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property checked_parts_accumulated_over_date_range() As String
            Get
                Return ResourceManager.GetString("checked_parts_accumulated_over_date_range", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property checked_parts_per_day() As String
            Get
                Return ResourceManager.GetString("checked_parts_per_day", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Checks() As String
            Get
                Return ResourceManager.GetString("Checks", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property children() As String
            Get
                Return ResourceManager.GetString("children", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property choose_article() As String
            Get
                Return ResourceManager.GetString("choose_article", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property choose_distribution_list() As String
            Get
                Return ResourceManager.GetString("choose_distribution_list", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property choose_file() As String
            Get
                Return ResourceManager.GetString("choose_file", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Choose_Receipt_for_mailing() As String
            Get
                Return ResourceManager.GetString("Choose_Receipt_for_mailing", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Choose_Receipt_for_mailing_info_text() As String
            Get
                Return ResourceManager.GetString("Choose_Receipt_for_mailing_info_text", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Choose_receipt_for_postal_sending() As String
            Get
                Return ResourceManager.GetString("Choose_receipt_for_postal_sending", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Choose_receipt_for_postal_sending_info_text() As String
            Get
                Return ResourceManager.GetString("Choose_receipt_for_postal_sending_info_text", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property choose_staffvendor_before_starting_this_wizard() As String
            Get
                Return ResourceManager.GetString("choose_staffvendor_before_starting_this_wizard", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property chose_invoice_document() As String
            Get
                Return ResourceManager.GetString("chose_invoice_document", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property chose_supplier_before_adding_positions() As String
            Get
                Return ResourceManager.GetString("chose_supplier_before_adding_positions", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property christmas_bonus() As String
            Get
                Return ResourceManager.GetString("christmas_bonus", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property circa() As String
            Get
                Return ResourceManager.GetString("circa", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property city() As String
            Get
                Return ResourceManager.GetString("city", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property city_1() As String
            Get
                Return ResourceManager.GetString("city_1", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property city_2() As String
            Get
                Return ResourceManager.GetString("city_2", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property city_business() As String
            Get
                Return ResourceManager.GetString("city_business", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property city_private() As String
            Get
                Return ResourceManager.GetString("city_private", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property clarification_necessary() As String
            Get
                Return ResourceManager.GetString("clarification_necessary", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property clarifications() As String
            Get
                Return ResourceManager.GetString("clarifications", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property class_id() As String
            Get
                Return ResourceManager.GetString("class_id", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property class_string() As String
            Get
                Return ResourceManager.GetString("class_string", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property class_time_extrawages_short() As String
            Get
                Return ResourceManager.GetString("class_time_extrawages_short", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property class_time_hourlywages_short() As String
            Get
                Return ResourceManager.GetString("class_time_hourlywages_short", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property classic() As String
            Get
                Return ResourceManager.GetString("classic", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property cleaning_up_the_temporary_files() As String
            Get
                Return ResourceManager.GetString("cleaning_up_the_temporary_files", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property click_next_to_continue() As String
            Get
                Return ResourceManager.GetString("click_next_to_continue", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property clickonce_publish_path() As String
            Get
                Return ResourceManager.GetString("clickonce_publish_path", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property client() As String
            Get
                Return ResourceManager.GetString("client", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property client_accounting() As String
            Get
                Return ResourceManager.GetString("client_accounting", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property client_accounting_this_job() As String
            Get
                Return ResourceManager.GetString("client_accounting_this_job", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property client_contact() As String
            Get
                Return ResourceManager.GetString("client_contact", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property client_contact_short() As String
            Get
                Return ResourceManager.GetString("client_contact_short", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property client_cost_center() As String
            Get
                Return ResourceManager.GetString("client_cost_center", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property client_delivery_number() As String
            Get
                Return ResourceManager.GetString("client_delivery_number", resourceCulture)
            End Get
        End Property

    End Class

End Namespace
