Option Strict On
Option Explicit On

Namespace My.Resources

    Partial Public Class AdditionalStrings

        Public Shared ReadOnly Property performance_recording_can_not_be_opened_no_data() As String
            Get
                Return ResourceManager.GetString("performance_recording_can_not_be_opened_no_data", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property performance_type() As String
            Get
                Return ResourceManager.GetString("performance_type", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property period_2() As String
            Get
                Return ResourceManager.GetString("period_2", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Period_allready_locked() As String
            Get
                Return ResourceManager.GetString("Period_allready_locked", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property period_of_the_check_all_available_data() As String
            Get
                Return ResourceManager.GetString("period_of_the_check_all_available_data", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property period_overview() As String
            Get
                Return ResourceManager.GetString("period_overview", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property periode() As String
            Get
                Return ResourceManager.GetString("periode", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property periods_of_availability() As String
            Get
                Return ResourceManager.GetString("periods_of_availability", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property permission() As String
            Get
                Return ResourceManager.GetString("permission", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property person() As String
            Get
                Return ResourceManager.GetString("person", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property person_already_accounted_will_be_passed() As String
            Get
                Return ResourceManager.GetString("person_already_accounted_will_be_passed", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property person_any() As String
            Get
                Return ResourceManager.GetString("person_any", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property person_contact() As String
            Get
                Return ResourceManager.GetString("person_contact", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property person_contacts_without_assignment() As String
            Get
                Return ResourceManager.GetString("person_contacts_without_assignment", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property person_count() As String
            Get
                Return ResourceManager.GetString("person_count", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property person_fullname() As String
            Get
                Return ResourceManager.GetString("person_fullname", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property person_group_guid() As String
            Get
                Return ResourceManager.GetString("person_group_guid", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property person_has_no_operation_at_that_day() As String
            Get
                Return ResourceManager.GetString("person_has_no_operation_at_that_day", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Person_id() As String
            Get
                Return ResourceManager.GetString("Person_id", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property person_is_opened_for_editing_and_therefore_locked() As String
            Get
                Return ResourceManager.GetString("person_is_opened_for_editing_and_therefore_locked", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property person_name() As String
            Get
                Return ResourceManager.GetString("person_name", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property personal_accounting() As String
            Get
                Return ResourceManager.GetString("personal_accounting", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property personal_cleared() As String
            Get
                Return ResourceManager.GetString("personal_cleared", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property personal_contact() As String
            Get
                Return ResourceManager.GetString("personal_contact", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property personal_early_shift() As String
            Get
                Return ResourceManager.GetString("personal_early_shift", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property personal_information() As String
            Get
                Return ResourceManager.GetString("personal_information", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property personal_late_shift() As String
            Get
                Return ResourceManager.GetString("personal_late_shift", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property personal_master_data() As String
            Get
                Return ResourceManager.GetString("personal_master_data", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property personal_night_shift() As String
            Get
                Return ResourceManager.GetString("personal_night_shift", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Personal_number_is_internal() As String
            Get
                Return ResourceManager.GetString("Personal_number_is_internal", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property personnel_accounting() As String
            Get
                Return ResourceManager.GetString("personnel_accounting", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property personnel_cost() As String
            Get
                Return ResourceManager.GetString("personnel_cost", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property personnel_item_service_contract() As String
            Get
                Return ResourceManager.GetString("personnel_item_service_contract", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property personnel_job_list() As String
            Get
                Return ResourceManager.GetString("personnel_job_list", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property personnel_leasing() As String
            Get
                Return ResourceManager.GetString("personnel_leasing", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property personnel_leasing_2() As String
            Get
                Return ResourceManager.GetString("personnel_leasing_2", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property personnel_leasing_contract() As String
            Get
                Return ResourceManager.GetString("personnel_leasing_contract", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property personnel_leasing_report() As String
            Get
                Return ResourceManager.GetString("personnel_leasing_report", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property personnel_leasing_short() As String
            Get
                Return ResourceManager.GetString("personnel_leasing_short", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property personnel_list() As String
            Get
                Return ResourceManager.GetString("personnel_list", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property personnel_management() As String
            Get
                Return ResourceManager.GetString("personnel_management", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property personnel_matching_service() As String
            Get
                Return ResourceManager.GetString("personnel_matching_service", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property personnel_name() As String
            Get
                Return ResourceManager.GetString("personnel_name", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property personnel_number() As String
            Get
                Return ResourceManager.GetString("personnel_number", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property personnel_position() As String
            Get
                Return ResourceManager.GetString("personnel_position", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property personnel_position_personnel_leasing() As String
            Get
                Return ResourceManager.GetString("personnel_position_personnel_leasing", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property personnel_position_work_contract() As String
            Get
                Return ResourceManager.GetString("personnel_position_work_contract", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property personnel_requirements() As String
            Get
                Return ResourceManager.GetString("personnel_requirements", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property personnel_supplier() As String
            Get
                Return ResourceManager.GetString("personnel_supplier", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Personnelnumber() As String
            Get
                Return ResourceManager.GetString("Personnelnumber", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property persons() As String
            Get
                Return ResourceManager.GetString("persons", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property persons_early() As String
            Get
                Return ResourceManager.GetString("persons_early", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property persons_from() As String
            Get
                Return ResourceManager.GetString("persons_from", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property persons_late() As String
            Get
                Return ResourceManager.GetString("persons_late", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property persons_night() As String
            Get
                Return ResourceManager.GetString("persons_night", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property phone_business() As String
            Get
                Return ResourceManager.GetString("phone_business", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property phone_business_1() As String
            Get
                Return ResourceManager.GetString("phone_business_1", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property phone_business_2() As String
            Get
                Return ResourceManager.GetString("phone_business_2", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property phone_business_fax() As String
            Get
                Return ResourceManager.GetString("phone_business_fax", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property phone_business_mobile() As String
            Get
                Return ResourceManager.GetString("phone_business_mobile", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property phone_business1() As String
            Get
                Return ResourceManager.GetString("phone_business1", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property phone_business2() As String
            Get
                Return ResourceManager.GetString("phone_business2", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property phone_central() As String
            Get
                Return ResourceManager.GetString("phone_central", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property phone_mobile() As String
            Get
                Return ResourceManager.GetString("phone_mobile", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property phone_mobile_business() As String
            Get
                Return ResourceManager.GetString("phone_mobile_business", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property phone_number_automatic_format() As String
            Get
                Return ResourceManager.GetString("phone_number_automatic_format", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property phone_private() As String
            Get
                Return ResourceManager.GetString("phone_private", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property phone_private_2() As String
            Get
                Return ResourceManager.GetString("phone_private_2", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property phone_private_fax() As String
            Get
                Return ResourceManager.GetString("phone_private_fax", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property phone_private_mobile() As String
            Get
                Return ResourceManager.GetString("phone_private_mobile", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property phone_shortcut() As String
            Get
                Return ResourceManager.GetString("phone_shortcut", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property phonecalls() As String
            Get
                Return ResourceManager.GetString("phonecalls", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property place_of_operation() As String
            Get
                Return ResourceManager.GetString("place_of_operation", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property plannability_description() As String
            Get
                Return ResourceManager.GetString("plannability_description", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property plannability_status() As String
            Get
                Return ResourceManager.GetString("plannability_status", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property plannable_status() As String
            Get
                Return ResourceManager.GetString("plannable_status", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property plannable_status_description() As String
            Get
                Return ResourceManager.GetString("plannable_status_description", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property planned() As String
            Get
                Return ResourceManager.GetString("planned", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property planned_date() As String
            Get
                Return ResourceManager.GetString("planned_date", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property planned_from_to() As String
            Get
                Return ResourceManager.GetString("planned_from_to", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property planned_occupation() As String
            Get
                Return ResourceManager.GetString("planned_occupation", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property planned_operation() As String
            Get
                Return ResourceManager.GetString("planned_operation", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property planned_personal() As String
            Get
                Return ResourceManager.GetString("planned_personal", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property planned_persons() As String
            Get
                Return ResourceManager.GetString("planned_persons", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property planned_status() As String
            Get
                Return ResourceManager.GetString("planned_status", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property planning() As String
            Get
                Return ResourceManager.GetString("planning", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property planning_count() As String
            Get
                Return ResourceManager.GetString("planning_count", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property please_be_patient_while_the_network_is_being_searched_for_available_SQL_servers() As String
            Get
                Return ResourceManager.GetString("please_be_patient_while_the_network_is_being_searched_for_available_SQL_servers", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property please_select_a_costcenter_before_creating_this_job() As String
            Get
                Return ResourceManager.GetString("please_select_a_costcenter_before_creating_this_job", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property please_select_a_costcenter_before_creating_this_offer() As String
            Get
                Return ResourceManager.GetString("please_select_a_costcenter_before_creating_this_offer", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property please_select_folder_for_addison_export_file() As String
            Get
                Return ResourceManager.GetString("please_select_folder_for_addison_export_file", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property please_use_the_next_and_back_buttons_to_move_back_and_forth_in_this_wizard() As String
            Get
                Return ResourceManager.GetString("please_use_the_next_and_back_buttons_to_move_back_and_forth_in_this_wizard", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property please_wait() As String
            Get
                Return ResourceManager.GetString("please_wait", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property please_wait_articles_are_being_searched() As String
            Get
                Return ResourceManager.GetString("please_wait_articles_are_being_searched", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property please_wait_articles_are_searched() As String
            Get
                Return ResourceManager.GetString("please_wait_articles_are_searched", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property please_wait_examiners_are_wanted() As String
            Get
                Return ResourceManager.GetString("please_wait_examiners_are_wanted", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property please_wait1() As String
            Get
                Return ResourceManager.GetString("please_wait1", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property police_certificate() As String
            Get
                Return ResourceManager.GetString("police_certificate", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property poll() As String
            Get
                Return ResourceManager.GetString("poll", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property poll_average() As String
            Get
                Return ResourceManager.GetString("poll_average", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property poll_date() As String
            Get
                Return ResourceManager.GetString("poll_date", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property poll_interval() As String
            Get
                Return ResourceManager.GetString("poll_interval", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property poll_max() As String
            Get
                Return ResourceManager.GetString("poll_max", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property poll_min() As String
            Get
                Return ResourceManager.GetString("poll_min", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property polling_date() As String
            Get
                Return ResourceManager.GetString("polling_date", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property polling_period() As String
            Get
                Return ResourceManager.GetString("polling_period", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property position() As String
            Get
                Return ResourceManager.GetString("position", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property position_date() As String
            Get
                Return ResourceManager.GetString("position_date", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property position_month() As String
            Get
                Return ResourceManager.GetString("position_month", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property position_name() As String
            Get
                Return ResourceManager.GetString("position_name", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property position_shortcut() As String
            Get
                Return ResourceManager.GetString("position_shortcut", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Position_type() As String
            Get
                Return ResourceManager.GetString("Position_type", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property position_type_cannot_be_added() As String
            Get
                Return ResourceManager.GetString("position_type_cannot_be_added", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property positions_for_job() As String
            Get
                Return ResourceManager.GetString("positions_for_job", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property positions_from_this_delivery_note_will_be_posted() As String
            Get
                Return ResourceManager.GetString("positions_from_this_delivery_note_will_be_posted", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property positions_without_job() As String
            Get
                Return ResourceManager.GetString("positions_without_job", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property possible_deployed_person() As String
            Get
                Return ResourceManager.GetString("possible_deployed_person", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property possibly_one_or_more_application_enhancements_addins_could_be_used() As String
            Get
                Return ResourceManager.GetString("possibly_one_or_more_application_enhancements_addins_could_be_used", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property possibly_you_have_not_used_a_billing_level_for_the_none_of_your_templates_please_please_contact_your_application_administrator_to_experience_such_templates_as_created_and_can_be_installed() As String
            Get
                Return ResourceManager.GetString("possibly_you_have_not_used_a_billing_level_for_the_none_of_your_templates_please_please_co" & _
                        "ntact_your_application_administrator_to_experience_such_templates_as_created_a" & _
                        "nd_can_be_installed", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property postal_address() As String
            Get
                Return ResourceManager.GetString("postal_address", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property posting() As String
            Get
                Return ResourceManager.GetString("posting", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property posting_text() As String
            Get
                Return ResourceManager.GetString("posting_text", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ppm() As String
            Get
                Return ResourceManager.GetString("ppm", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property predefined_dashboards() As String
            Get
                Return ResourceManager.GetString("predefined_dashboards", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property predefined_holidays() As String
            Get
                Return ResourceManager.GetString("predefined_holidays", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property preview() As String
            Get
                Return ResourceManager.GetString("preview", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property preview_as_pdf() As String
            Get
                Return ResourceManager.GetString("preview_as_pdf", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property preview_row() As String
            Get
                Return ResourceManager.GetString("preview_row", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property previous_entry() As String
            Get
                Return ResourceManager.GetString("previous_entry", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property previous_month_for() As String
            Get
                Return ResourceManager.GetString("previous_month_for", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property previous_statistic_total() As String
            Get
                Return ResourceManager.GetString("previous_statistic_total", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property prevoius_details() As String
            Get
                Return ResourceManager.GetString("prevoius_details", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property price() As String
            Get
                Return ResourceManager.GetString("price", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property price_net() As String
            Get
                Return ResourceManager.GetString("price_net", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property price_per() As String
            Get
                Return ResourceManager.GetString("price_per", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property price_travel() As String
            Get
                Return ResourceManager.GetString("price_travel", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property prices() As String
            Get
                Return ResourceManager.GetString("prices", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property primary_contact_person() As String
            Get
                Return ResourceManager.GetString("primary_contact_person", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property print() As String
            Get
                Return ResourceManager.GetString("print", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Print_choosen_receipt_for_postal_sending() As String
            Get
                Return ResourceManager.GetString("Print_choosen_receipt_for_postal_sending", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property print_document_after_creation() As String
            Get
                Return ResourceManager.GetString("print_document_after_creation", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property print_document_on_default_printer() As String
            Get
                Return ResourceManager.GetString("print_document_on_default_printer", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property print_on_printer_parameter1() As String
            Get
                Return ResourceManager.GetString("print_on_printer_parameter1", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property print_on_special_printer() As String
            Get
                Return ResourceManager.GetString("print_on_special_printer", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property print_preview_data() As String
            Get
                Return ResourceManager.GetString("print_preview_data", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Print_Receipt_for_postal() As String
            Get
                Return ResourceManager.GetString("Print_Receipt_for_postal", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Print_Receipt_for_postal_info_text() As String
            Get
                Return ResourceManager.GetString("Print_Receipt_for_postal_info_text", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property print_summary() As String
            Get
                Return ResourceManager.GetString("print_summary", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property priority() As String
            Get
                Return ResourceManager.GetString("priority", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property private_one() As String
            Get
                Return ResourceManager.GetString("private_one", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property private_string() As String
            Get
                Return ResourceManager.GetString("private_string", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property private_two() As String
            Get
                Return ResourceManager.GetString("private_two", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Pro_forma_document() As String
            Get
                Return ResourceManager.GetString("Pro_forma_document", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property pro_forma_invoice() As String
            Get
                Return ResourceManager.GetString("pro_forma_invoice", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property pro_forma_invoice_documents() As String
            Get
                Return ResourceManager.GetString("pro_forma_invoice_documents", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property probability() As String
            Get
                Return ResourceManager.GetString("probability", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property process() As String
            Get
                Return ResourceManager.GetString("process", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Process_Accouting_failed() As String
            Get
                Return ResourceManager.GetString("Process_Accouting_failed", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property process_step() As String
            Get
                Return ResourceManager.GetString("process_step", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property processed() As String
            Get
                Return ResourceManager.GetString("processed", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property processing_status() As String
            Get
                Return ResourceManager.GetString("processing_status", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property Processing_was_finished() As String
            Get
                Return ResourceManager.GetString("Processing_was_finished", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property product_groups() As String
            Get
                Return ResourceManager.GetString("product_groups", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property production_date() As String
            Get
                Return ResourceManager.GetString("production_date", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property profession() As String
            Get
                Return ResourceManager.GetString("profession", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property profit_margin_mode() As String
            Get
                Return ResourceManager.GetString("profit_margin_mode", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property progress_report() As String
            Get
                Return ResourceManager.GetString("progress_report", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property project() As String
            Get
                Return ResourceManager.GetString("project", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property project_discription() As String
            Get
                Return ResourceManager.GetString("project_discription", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property project_duration_days() As String
            Get
                Return ResourceManager.GetString("project_duration_days", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property project_leader() As String
            Get
                Return ResourceManager.GetString("project_leader", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property project_manager() As String
            Get
                Return ResourceManager.GetString("project_manager", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property project_number() As String
            Get
                Return ResourceManager.GetString("project_number", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property project_progress() As String
            Get
                Return ResourceManager.GetString("project_progress", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property project_with_article() As String
            Get
                Return ResourceManager.GetString("project_with_article", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property project_with_article_emphasized() As String
            Get
                Return ResourceManager.GetString("project_with_article_emphasized", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property project_with_article_emphasized_upper_case() As String
            Get
                Return ResourceManager.GetString("project_with_article_emphasized_upper_case", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property project_with_article_upper_case() As String
            Get
                Return ResourceManager.GetString("project_with_article_upper_case", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property projectnumber() As String
            Get
                Return ResourceManager.GetString("projectnumber", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property projects() As String
            Get
                Return ResourceManager.GetString("projects", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property properties() As String
            Get
                Return ResourceManager.GetString("properties", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property property_string() As String
            Get
                Return ResourceManager.GetString("property_string", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property prospective() As String
            Get
                Return ResourceManager.GetString("prospective", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property protective_equipment() As String
            Get
                Return ResourceManager.GetString("protective_equipment", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property provide_for_all_own_companies() As String
            Get
                Return ResourceManager.GetString("provide_for_all_own_companies", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property provided_until() As String
            Get
                Return ResourceManager.GetString("provided_until", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property publication() As String
            Get
                Return ResourceManager.GetString("publication", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property publish() As String
            Get
                Return ResourceManager.GetString("publish", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property publish_target() As String
            Get
                Return ResourceManager.GetString("publish_target", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property purchase_invoice() As String
            Get
                Return ResourceManager.GetString("purchase_invoice", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property purchase_price_net() As String
            Get
                Return ResourceManager.GetString("purchase_price_net", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property qualification_matrixsaveunder() As String
            Get
                Return ResourceManager.GetString("qualification_matrixsaveunder", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property qualification_profile() As String
            Get
                Return ResourceManager.GetString("qualification_profile", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property qualification_template_is_not_formatted_correctly() As String
            Get
                Return ResourceManager.GetString("qualification_template_is_not_formatted_correctly", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property qualifications() As String
            Get
                Return ResourceManager.GetString("qualifications", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property qualifications_from() As String
            Get
                Return ResourceManager.GetString("qualifications_from", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property quantity() As String
            Get
                Return ResourceManager.GetString("quantity", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property quantity_stored() As String
            Get
                Return ResourceManager.GetString("quantity_stored", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property question_excel_export_finished_do_open() As String
            Get
                Return ResourceManager.GetString("question_excel_export_finished_do_open", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property question_remove_appointment() As String
            Get
                Return ResourceManager.GetString("question_remove_appointment", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property question_remove_appointment_single() As String
            Get
                Return ResourceManager.GetString("question_remove_appointment_single", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property ram_shortcut() As String
            Get
                Return ResourceManager.GetString("ram_shortcut", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property range_name() As String
            Get
                Return ResourceManager.GetString("range_name", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property rate_compensation_class() As String
            Get
                Return ResourceManager.GetString("rate_compensation_class", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property rating() As String
            Get
                Return ResourceManager.GetString("rating", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property rating_id() As String
            Get
                Return ResourceManager.GetString("rating_id", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property rating_one_to_three() As String
            Get
                Return ResourceManager.GetString("rating_one_to_three", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property reaction_time_exceeded() As String
            Get
                Return ResourceManager.GetString("reaction_time_exceeded", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property reaction_time_limit_exceeded() As String
            Get
                Return ResourceManager.GetString("reaction_time_limit_exceeded", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property reaction_time_running_out() As String
            Get
                Return ResourceManager.GetString("reaction_time_running_out", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property read() As String
            Get
                Return ResourceManager.GetString("read", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property real_planning_count() As String
            Get
                Return ResourceManager.GetString("real_planning_count", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property really_cancel_archiving_text() As String
            Get
                Return ResourceManager.GetString("really_cancel_archiving_text", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property really_delete_attachment() As String
            Get
                Return ResourceManager.GetString("really_delete_attachment", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property really_delete_journal_entry_material_history_will_be_lost_text() As String
            Get
                Return ResourceManager.GetString("really_delete_journal_entry_material_history_will_be_lost_text", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property really_delete_journal_entry_material_history_will_be_lost_title() As String
            Get
                Return ResourceManager.GetString("really_delete_journal_entry_material_history_will_be_lost_title", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property really_delete_offer() As String
            Get
                Return ResourceManager.GetString("really_delete_offer", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property really_delete_offers() As String
            Get
                Return ResourceManager.GetString("really_delete_offers", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property really_delete_personnel_requestion() As String
            Get
                Return ResourceManager.GetString("really_delete_personnel_requestion", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property really_delete_template_dialog_text() As String
            Get
                Return ResourceManager.GetString("really_delete_template_dialog_text", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property really_delete_template_dialog_title() As String
            Get
                Return ResourceManager.GetString("really_delete_template_dialog_title", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property really_delete_these_accountings() As String
            Get
                Return ResourceManager.GetString("really_delete_these_accountings", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property really_delete_this_filter() As String
            Get
                Return ResourceManager.GetString("really_delete_this_filter", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property really_delete_this_invoice() As String
            Get
                Return ResourceManager.GetString("really_delete_this_invoice", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property really_discard_invoice() As String
            Get
                Return ResourceManager.GetString("really_discard_invoice", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property really_overwrite_payment_terms_dailog() As String
            Get
                Return ResourceManager.GetString("really_overwrite_payment_terms_dailog", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property really_overwrite_payment_terms_dialog_title() As String
            Get
                Return ResourceManager.GetString("really_overwrite_payment_terms_dialog_title", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property really_remove_accounting_office() As String
            Get
                Return ResourceManager.GetString("really_remove_accounting_office", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property really_remove_contact_for_accounting_office() As String
            Get
                Return ResourceManager.GetString("really_remove_contact_for_accounting_office", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property really_remove_contact_for_customer() As String
            Get
                Return ResourceManager.GetString("really_remove_contact_for_customer", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property really_remove_contact_for_operation_site() As String
            Get
                Return ResourceManager.GetString("really_remove_contact_for_operation_site", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property really_remove_customer() As String
            Get
                Return ResourceManager.GetString("really_remove_customer", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property really_remove_operation_site() As String
            Get
                Return ResourceManager.GetString("really_remove_operation_site", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property really_remove_selected_positions() As String
            Get
                Return ResourceManager.GetString("really_remove_selected_positions", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property realy_delete_contact_from_distribution_list() As String
            Get
                Return ResourceManager.GetString("realy_delete_contact_from_distribution_list", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property reason() As String
            Get
                Return ResourceManager.GetString("reason", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property receipt() As String
            Get
                Return ResourceManager.GetString("receipt", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property receipt_already_accounted() As String
            Get
                Return ResourceManager.GetString("receipt_already_accounted", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property receipt_could_not_be_send_via_mail() As String
            Get
                Return ResourceManager.GetString("receipt_could_not_be_send_via_mail", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property receipt_dispatch() As String
            Get
                Return ResourceManager.GetString("receipt_dispatch", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property receipt_file() As String
            Get
                Return ResourceManager.GetString("receipt_file", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property receipt_has_been_printed_for_postal() As String
            Get
                Return ResourceManager.GetString("receipt_has_been_printed_for_postal", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property receipt_has_been_printed_out() As String
            Get
                Return ResourceManager.GetString("receipt_has_been_printed_out", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property receipt_Invoice_processing_no_positions_change_possible_after_message() As String
            Get
                Return ResourceManager.GetString("receipt_Invoice_processing_no_positions_change_possible_after_message", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property receipt_is_cancelled_and_cannot_be_accounted() As String
            Get
                Return ResourceManager.GetString("receipt_is_cancelled_and_cannot_be_accounted", resourceCulture)
            End Get
        End Property

        Public Shared ReadOnly Property receipt_mail_prepared() As String
            Get
                Return ResourceManager.GetString("receipt_mail_prepared", resourceCulture)
            End Get
        End Property

    End Class
End Namespace
