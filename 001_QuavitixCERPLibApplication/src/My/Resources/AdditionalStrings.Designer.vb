Option Strict On
Option Explicit On

Imports System

Namespace My.Resources
    
    '''<summary>
    '''  Eine stark typisierte Ressourcenklasse zum Suchen von lokalisierten Zeichenfolgen usw.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "16.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Partial Public Class AdditionalStrings
        
        Private Shared resourceMan As Global.System.Resources.ResourceManager
        
        <Global.System.Diagnostics.CodeAnalysis.SuppressMessageAttribute("Microsoft.Performance", "CA1811:AvoidUncalledPrivateCode")>  _
        Friend Sub New()
            MyBase.New
        End Sub
        
        '''<summary>
        '''  Gibt die zwischengespeicherte ResourceManager-Instanz zurück, die von dieser Klasse verwendet wird.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Quavitix.CERP.LibApplication.AdditionalStrings", GetType(AdditionalStrings).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  Überschreibt die CurrentUICulture-Eigenschaft des aktuellen Threads für alle
        '''  Ressourcenzuordnungen, die diese stark typisierte Ressourcenklasse verwenden.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        Public Shared ReadOnly Property _5_Urlaub() As String
            Get
                Return ResourceManager.GetString("5_Urlaub", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property _next__() As String
            Get
                Return ResourceManager.GetString("&next >", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property a_document_with_this_name_already_exists_choose_an_other_name() As String
            Get
                Return ResourceManager.GetString("a_document_with_this_name_already_exists_choose_an_other_name", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property a_new_password_is_generated_for_the_user_and_sent_to_him_by_email() As String
            Get
                Return ResourceManager.GetString("a_new_password_is_generated_for_the_user_and_sent_to_him_by_email", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property a_new_passwort_is_generated_for_this_user() As String
            Get
                Return ResourceManager.GetString("a_new_passwort_is_generated_for_this_user", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property a_program_is_already_running() As String
            Get
                Return ResourceManager.GetString("a_program_is_already_running", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property a_revision_from_the_first_revision_cannot_be_created() As String
            Get
                Return ResourceManager.GetString("a_revision_from_the_first_revision_cannot_be_created", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property aborted() As String
            Get
                Return ResourceManager.GetString("aborted", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property absence_calendar() As String
            Get
                Return ResourceManager.GetString("absence_calendar", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property absence_information() As String
            Get
                Return ResourceManager.GetString("absence_information", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property absence_planning() As String
            Get
                Return ResourceManager.GetString("absence_planning", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property absence_time() As String
            Get
                Return ResourceManager.GetString("absence_time", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property absence_time_tools() As String
            Get
                Return ResourceManager.GetString("absence_time_tools", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property absence_times() As String
            Get
                Return ResourceManager.GetString("absence_times", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property accepted() As String
            Get
                Return ResourceManager.GetString("accepted", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property accepted_alternative_offer() As String
            Get
                Return ResourceManager.GetString("accepted_alternative_offer", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property accepted_from() As String
            Get
                Return ResourceManager.GetString("accepted_from", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property accepted_on() As String
            Get
                Return ResourceManager.GetString("accepted_on", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property access_denied() As String
            Get
                Return ResourceManager.GetString("access_denied", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property access_granted() As String
            Get
                Return ResourceManager.GetString("access_granted", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property accessibility() As String
            Get
                Return ResourceManager.GetString("accessibility", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property account_description() As String
            Get
                Return ResourceManager.GetString("account_description", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property account_details() As String
            Get
                Return ResourceManager.GetString("account_details", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property account_does_not_exist() As String
            Get
                Return ResourceManager.GetString("account_does_not_exist", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property account_invoice_cancellation() As String
            Get
                Return ResourceManager.GetString("account_invoice_cancellation", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property account_invoice_cancellation_title() As String
            Get
                Return ResourceManager.GetString("account_invoice_cancellation_title", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property account_invoice_dialog() As String
            Get
                Return ResourceManager.GetString("account_invoice_dialog", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property account_invoice_dialog_title() As String
            Get
                Return ResourceManager.GetString("account_invoice_dialog_title", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property account_no() As String
            Get
                Return ResourceManager.GetString("account_no", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property account_number() As String
            Get
                Return ResourceManager.GetString("account_number", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property account_receipt_now() As String
            Get
                Return ResourceManager.GetString("account_receipt_now", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property account_type() As String
            Get
                Return ResourceManager.GetString("account_type", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property accounted() As String
            Get
                Return ResourceManager.GetString("accounted", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property accounted_jobs() As String
            Get
                Return ResourceManager.GetString("accounted_jobs", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property accounted_partly() As String
            Get
                Return ResourceManager.GetString("accounted_partly", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property accounted_until() As String
            Get
                Return ResourceManager.GetString("accounted_until", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property accounted2() As String
            Get
                Return ResourceManager.GetString("accounted2", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property accounting() As String
            Get
                Return ResourceManager.GetString("accounting", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property accounting_accountings() As String
            Get
                Return ResourceManager.GetString("accounting_accountings", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property accounting_all_orders() As String
            Get
                Return ResourceManager.GetString("accounting_all_orders", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property accounting_complete() As String
            Get
                Return ResourceManager.GetString("accounting_complete", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property accounting_customer_account() As String
            Get
                Return ResourceManager.GetString("accounting_customer_account", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property accounting_department() As String
            Get
                Return ResourceManager.GetString("accounting_department", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property accounting_document() As String
            Get
                Return ResourceManager.GetString("accounting_document", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property accounting_double_point() As String
            Get
                Return ResourceManager.GetString("accounting_double_point", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property accounting_failed() As String
            Get
                Return ResourceManager.GetString("accounting_failed", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property accounting_failed_check_accounting_settings() As String
            Get
                Return ResourceManager.GetString("accounting_failed_check_accounting_settings", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property accounting_failure_check_accounting_settings() As String
            Get
                Return ResourceManager.GetString("accounting_failure_check_accounting_settings", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property accounting_file() As String
            Get
                Return ResourceManager.GetString("accounting_file", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property accounting_for_single_report_done() As String
            Get
                Return ResourceManager.GetString("accounting_for_single_report_done", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property accounting_item() As String
            Get
                Return ResourceManager.GetString("accounting_item", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property accounting_mode() As String
            Get
                Return ResourceManager.GetString("accounting_mode", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property accounting_module_not_activated() As String
            Get
                Return ResourceManager.GetString("accounting_module_not_activated", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property accounting_month() As String
            Get
                Return ResourceManager.GetString("accounting_month", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property accounting_not_possible_without_source_data() As String
            Get
                Return ResourceManager.GetString("accounting_not_possible_without_source_data", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property accounting_nr_short() As String
            Get
                Return ResourceManager.GetString("accounting_nr_short", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property accounting_office() As String
            Get
                Return ResourceManager.GetString("accounting_office", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property accounting_office_id() As String
            Get
                Return ResourceManager.GetString("accounting_office_id", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property accounting_office_shortcut() As String
            Get
                Return ResourceManager.GetString("accounting_office_shortcut", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property accounting_results() As String
            Get
                Return ResourceManager.GetString("accounting_results", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property accounting_settings() As String
            Get
                Return ResourceManager.GetString("accounting_settings", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property accounting_text() As String
            Get
                Return ResourceManager.GetString("accounting_text", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property accounting_this_order() As String
            Get
                Return ResourceManager.GetString("accounting_this_order", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property accounting_time() As String
            Get
                Return ResourceManager.GetString("accounting_time", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property accounting_time_fillup_minimum_wage() As String
            Get
                Return ResourceManager.GetString("accounting_time_fillup_minimum_wage", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property accounting_type_does_not_allow_export_to_lodas() As String
            Get
                Return ResourceManager.GetString("accounting_type_does_not_allow_export_to_lodas", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property accounting_value() As String
            Get
                Return ResourceManager.GetString("accounting_value", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property accounting_value_for_p() As String
            Get
                Return ResourceManager.GetString("accounting_value_for_p", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property accounting_values_for() As String
            Get
                Return ResourceManager.GetString("accounting_values_for", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property accounting_values_for_parameter1() As String
            Get
                Return ResourceManager.GetString("accounting_values_for_parameter1", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property accounting_was_canceld() As String
            Get
                Return ResourceManager.GetString("accounting_was_canceld", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property accounting_was_stopped() As String
            Get
                Return ResourceManager.GetString("accounting_was_stopped", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property accounting2() As String
            Get
                Return ResourceManager.GetString("accounting2", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property AccountingManager_account_all() As String
            Get
                Return ResourceManager.GetString("AccountingManager_account_all", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property AccountingManager_account_days_without_working_times() As String
            Get
                Return ResourceManager.GetString("AccountingManager_account_days_without_working_times", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property AccountingManager_accounting_canceling() As String
            Get
                Return ResourceManager.GetString("AccountingManager_accounting_canceling", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property AccountingManager_accounting_date() As String
            Get
                Return ResourceManager.GetString("AccountingManager_accounting_date", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property AccountingManager_accounting_fillup() As String
            Get
                Return ResourceManager.GetString("AccountingManager_accounting_fillup", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property AccountingManager_accounting_fillup_for_person() As String
            Get
                Return ResourceManager.GetString("AccountingManager_accounting_fillup_for_person", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property AccountingManager_accounting_jobref() As String
            Get
                Return ResourceManager.GetString("AccountingManager_accounting_jobref", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property AccountingManager_accounting_manual_positions() As String
            Get
                Return ResourceManager.GetString("AccountingManager_accounting_manual_positions", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property AccountingManager_accounting_office() As String
            Get
                Return ResourceManager.GetString("AccountingManager_accounting_office", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property AccountingManager_accounting_office_id() As String
            Get
                Return ResourceManager.GetString("AccountingManager_accounting_office_id", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property AccountingManager_accounting_overtime() As String
            Get
                Return ResourceManager.GetString("AccountingManager_accounting_overtime", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property AccountingManager_accounting_source() As String
            Get
                Return ResourceManager.GetString("AccountingManager_accounting_source", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property AccountingManager_accounting_successful() As String
            Get
                Return ResourceManager.GetString("AccountingManager_accounting_successful", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property AccountingManager_accounting_successful_with_errors() As String
            Get
                Return ResourceManager.GetString("AccountingManager_accounting_successful_with_errors", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property AccountingManager_accounting_target_hours() As String
            Get
                Return ResourceManager.GetString("AccountingManager_accounting_target_hours", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property AccountingManager_accounting_type_client_accounting() As String
            Get
                Return ResourceManager.GetString("AccountingManager_accounting_type_client_accounting", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property AccountingManager_accounting_type_cost_comparison() As String
            Get
                Return ResourceManager.GetString("AccountingManager_accounting_type_cost_comparison", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property AccountingManager_accounting_type_staff_accounting() As String
            Get
                Return ResourceManager.GetString("AccountingManager_accounting_type_staff_accounting", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property AccountingManager_accounting_type_unknown() As String
            Get
                Return ResourceManager.GetString("AccountingManager_accounting_type_unknown", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property AccountingManager_accounting_vma() As String
            Get
                Return ResourceManager.GetString("AccountingManager_accounting_vma", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property AccountingManager_Accounting_was_canceled() As String
            Get
                Return ResourceManager.GetString("AccountingManager_Accounting_was_canceled", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property AccountingManager_all_reports_will_be_accounted() As String
            Get
                Return ResourceManager.GetString("AccountingManager_all_reports_will_be_accounted", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property AccountingManager_allocated_time_for_person() As String
            Get
                Return ResourceManager.GetString("AccountingManager_allocated_time_for_person", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property AccountingManager_analysis_for_person() As String
            Get
                Return ResourceManager.GetString("AccountingManager_analysis_for_person", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property AccountingManager_biller_id() As String
            Get
                Return ResourceManager.GetString("AccountingManager_biller_id", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property AccountingManager_calculate_client_readiness() As String
            Get
                Return ResourceManager.GetString("AccountingManager_calculate_client_readiness", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property AccountingManager_closing_accounting() As String
            Get
                Return ResourceManager.GetString("AccountingManager_closing_accounting", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property AccountingManager_compensatory_wage() As String
            Get
                Return ResourceManager.GetString("AccountingManager_compensatory_wage", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property AccountingManager_cost_comparison_successful() As String
            Get
                Return ResourceManager.GetString("AccountingManager_cost_comparison_successful", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property AccountingManager_cost_comparison_was_canceled() As String
            Get
                Return ResourceManager.GetString("AccountingManager_cost_comparison_was_canceled", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property AccountingManager_cost_comparison_was_canceled_errors_found() As String
            Get
                Return ResourceManager.GetString("AccountingManager_cost_comparison_was_canceled_errors_found", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property AccountingManager_determine_relevance_personnel_objects() As String
            Get
                Return ResourceManager.GetString("AccountingManager_determine_relevance_personnel_objects", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property AccountingManager_determine_relevance_report_objects() As String
            Get
                Return ResourceManager.GetString("AccountingManager_determine_relevance_report_objects", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property AccountingManager_edit_report() As String
            Get
                Return ResourceManager.GetString("AccountingManager_edit_report", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property AccountingManager_error_part() As String
            Get
                Return ResourceManager.GetString("AccountingManager_error_part", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property AccountingManager_error_person() As String
            Get
                Return ResourceManager.GetString("AccountingManager_error_person", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property AccountingManager_execute_as_credit() As String
            Get
                Return ResourceManager.GetString("AccountingManager_execute_as_credit", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property AccountingManager_FinishWorkingThreadProc_cost_comparison_successful_with_errors() As String
            Get
                Return ResourceManager.GetString("AccountingManager_FinishWorkingThreadProc_cost_comparison_successful_with_errors", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property AccountingManager_first_accounting_number() As String
            Get
                Return ResourceManager.GetString("AccountingManager_first_accounting_number", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property AccountingManager_following_persons_can_be_accounted() As String
            Get
                Return ResourceManager.GetString("AccountingManager_following_persons_can_be_accounted", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property AccountingManager_for_person_id_x_reports_were_found() As String
            Get
                Return ResourceManager.GetString("AccountingManager_for_person_id_x_reports_were_found", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property AccountingManager_group_sum() As String
            Get
                Return ResourceManager.GetString("AccountingManager_group_sum", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property AccountingManager_initialize_accounting() As String
            Get
                Return ResourceManager.GetString("AccountingManager_initialize_accounting", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property AccountingManager_initialize_cost_comparison() As String
            Get
                Return ResourceManager.GetString("AccountingManager_initialize_cost_comparison", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property AccountingManager_job_data_available() As String
            Get
                Return ResourceManager.GetString("AccountingManager_job_data_available", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property AccountingManager_job_data_not_available() As String
            Get
                Return ResourceManager.GetString("AccountingManager_job_data_not_available", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property AccountingManager_note() As String
            Get
                Return ResourceManager.GetString("AccountingManager_note", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property AccountingManager_ok_part() As String
            Get
                Return ResourceManager.GetString("AccountingManager_ok_part", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property AccountingManager_ok_person() As String
            Get
                Return ResourceManager.GetString("AccountingManager_ok_person", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property AccountingManager_overtime_for_this_person() As String
            Get
                Return ResourceManager.GetString("AccountingManager_overtime_for_this_person", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property AccountingManager_person_id_date_from_to_date_to() As String
            Get
                Return ResourceManager.GetString("AccountingManager_person_id_date_from_to_date_to", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property AccountingManager_preparing_accounting_data() As String
            Get
                Return ResourceManager.GetString("AccountingManager_preparing_accounting_data", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property AccountingManager_process_staff_working_times() As String
            Get
                Return ResourceManager.GetString("AccountingManager_process_staff_working_times", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property AccountingManager_process_was_finished() As String
            Get
                Return ResourceManager.GetString("AccountingManager_process_was_finished", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property AccountingManager_reading_part() As String
            Get
                Return ResourceManager.GetString("AccountingManager_reading_part", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property AccountingManager_reading_person_x() As String
            Get
                Return ResourceManager.GetString("AccountingManager_reading_person_x", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property AccountingManager_report_accounting_will_be_executed() As String
            Get
                Return ResourceManager.GetString("AccountingManager_report_accounting_will_be_executed", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property AccountingManager_result_accounting() As String
            Get
                Return ResourceManager.GetString("AccountingManager_result_accounting", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property AccountingManager_rows_with_zero() As String
            Get
                Return ResourceManager.GetString("AccountingManager_rows_with_zero", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property AccountingManager_search_for_reports_for_accountable_staff() As String
            Get
                Return ResourceManager.GetString("AccountingManager_search_for_reports_for_accountable_staff", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property AccountingManager_searching_for_relevant_jobs() As String
            Get
                Return ResourceManager.GetString("AccountingManager_searching_for_relevant_jobs", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property AccountingManager_selected_job() As String
            Get
                Return ResourceManager.GetString("AccountingManager_selected_job", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property AccountingManager_selected_jobs() As String
            Get
                Return ResourceManager.GetString("AccountingManager_selected_jobs", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property AccountingManager_settings_for_this_accounting() As String
            Get
                Return ResourceManager.GetString("AccountingManager_settings_for_this_accounting", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property AccountingManager_show_preview() As String
            Get
                Return ResourceManager.GetString("AccountingManager_show_preview", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property AccountingManager_task_guid() As String
            Get
                Return ResourceManager.GetString("AccountingManager_task_guid", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property AccountingManager_there_are_x_accountable_persons() As String
            Get
                Return ResourceManager.GetString("AccountingManager_there_are_x_accountable_persons", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property AccountingManager_wizard_client_accounting_plural() As String
            Get
                Return ResourceManager.GetString("AccountingManager_wizard_client_accounting_plural", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property AccountingManager_wizard_client_accounting_singular() As String
            Get
                Return ResourceManager.GetString("AccountingManager_wizard_client_accounting_singular", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property AccountingManager_WorkingThreadProc_Nein() As String
            Get
                Return ResourceManager.GetString("AccountingManager_WorkingThreadProc_Nein", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property AccountingManager_x_reports_will_be_processed() As String
            Get
                Return ResourceManager.GetString("AccountingManager_x_reports_will_be_processed", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property accumulation_start_date_invalid() As String
            Get
                Return ResourceManager.GetString("accumulation_start_date_invalid", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property accumulation_start_date_must_be_larger_or_even_today() As String
            Get
                Return ResourceManager.GetString("accumulation_start_date_must_be_larger_or_even_today", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property quavitix_dispocloud_server_did_not_accept_the_data() As String
            Get
                Return ResourceManager.GetString("quavitix_dispocloud_server_did_not_accept_the_data", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property ACPL_error() As String
            Get
                Return ResourceManager.GetString("ACPL_error", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property acpl_error_module_not_found() As String
            Get
                Return ResourceManager.GetString("acpl_error_module_not_found", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property activate_report_email_1() As String
            Get
                Return ResourceManager.GetString("activate_report_email_1", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property activate_report_email_2() As String
            Get
                Return ResourceManager.GetString("activate_report_email_2", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property activated() As String
            Get
                Return ResourceManager.GetString("activated", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property active() As String
            Get
                Return ResourceManager.GetString("active", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property active_orders() As String
            Get
                Return ResourceManager.GetString("active_orders", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property active_orders_loading() As String
            Get
                Return ResourceManager.GetString("active_orders_loading", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property active_orders_today() As String
            Get
                Return ResourceManager.GetString("active_orders_today", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property active_staff() As String
            Get
                Return ResourceManager.GetString("active_staff", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property activities() As String
            Get
                Return ResourceManager.GetString("activities", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property activities_of_followed_elements() As String
            Get
                Return ResourceManager.GetString("activities_of_followed_elements", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property activity() As String
            Get
                Return ResourceManager.GetString("activity", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property activity_date() As String
            Get
                Return ResourceManager.GetString("activity_date", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property activity_key() As String
            Get
                Return ResourceManager.GetString("activity_key", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property activity_open() As String
            Get
                Return ResourceManager.GetString("activity_open", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property activity_process() As String
            Get
                Return ResourceManager.GetString("activity_process", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property actual_kilometers_travelled_as_co_driver_overall() As String
            Get
                Return ResourceManager.GetString("actual_kilometers_travelled_as_co_driver_overall", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property actual_kilometers_travelled_back_as_co_driver() As String
            Get
                Return ResourceManager.GetString("actual_kilometers_travelled_back_as_co_driver", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property actual_kilometers_travelled_back_company_car() As String
            Get
                Return ResourceManager.GetString("actual_kilometers_travelled_back_company_car", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property actual_kilometers_travelled_back_private_car() As String
            Get
                Return ResourceManager.GetString("actual_kilometers_travelled_back_private_car", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property actual_kilometers_travelled_to_as_co_driver() As String
            Get
                Return ResourceManager.GetString("actual_kilometers_travelled_to_as_co_driver", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property actual_kilometers_travelled_to_company_car() As String
            Get
                Return ResourceManager.GetString("actual_kilometers_travelled_to_company_car", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property actual_kilometers_travelled_to_private_car() As String
            Get
                Return ResourceManager.GetString("actual_kilometers_travelled_to_private_car", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property actual_kilometers_travelled_with_company_car_overall() As String
            Get
                Return ResourceManager.GetString("actual_kilometers_travelled_with_company_car_overall", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property actual_kilometers_travelled_with_private_car_overall() As String
            Get
                Return ResourceManager.GetString("actual_kilometers_travelled_with_private_car_overall", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property actual_time_travelled_back() As String
            Get
                Return ResourceManager.GetString("actual_time_travelled_back", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property actual_time_travelled_overall() As String
            Get
                Return ResourceManager.GetString("actual_time_travelled_overall", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property actual_time_travelled_to() As String
            Get
                Return ResourceManager.GetString("actual_time_travelled_to", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property actual_value() As String
            Get
                Return ResourceManager.GetString("actual_value", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property add_appoinment() As String
            Get
                Return ResourceManager.GetString("add_appoinment", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property add_attachment() As String
            Get
                Return ResourceManager.GetString("add_attachment", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property add_attachments_drag_and_drop() As String
            Get
                Return ResourceManager.GetString("add_attachments_drag_and_drop", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property add_cost_center() As String
            Get
                Return ResourceManager.GetString("add_cost_center", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property add_cost_unit() As String
            Get
                Return ResourceManager.GetString("add_cost_unit", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property add_division() As String
            Get
                Return ResourceManager.GetString("add_division", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property add_framework_order() As String
            Get
                Return ResourceManager.GetString("add_framework_order", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property add_new_record() As String
            Get
                Return ResourceManager.GetString("add_new_record", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property add_new_row_here() As String
            Get
                Return ResourceManager.GetString("add_new_row_here", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property add_note() As String
            Get
                Return ResourceManager.GetString("add_note", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property add_on_module_dispocalc_messaging_extension() As String
            Get
                Return ResourceManager.GetString("add_on_module_dispocalc_messaging_extension", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property add_on_module_order_documentation() As String
            Get
                Return ResourceManager.GetString("add_on_module_order_documentation", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property add_on_module_without_designation() As String
            Get
                Return ResourceManager.GetString("add_on_module_without_designation", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property add_person() As String
            Get
                Return ResourceManager.GetString("add_person", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property add_task() As String
            Get
                Return ResourceManager.GetString("add_task", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property add_template() As String
            Get
                Return ResourceManager.GetString("add_template", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property add_template_file() As String
            Get
                Return ResourceManager.GetString("add_template_file", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property add_working_material() As String
            Get
                Return ResourceManager.GetString("add_working_material", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property adding_a_person_to_this_training_was_not_successful() As String
            Get
                Return ResourceManager.GetString("adding_a_person_to_this_training_was_not_successful", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property addition() As String
            Get
                Return ResourceManager.GetString("addition", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property additiona_specification() As String
            Get
                Return ResourceManager.GetString("additiona_specification", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property additional_address_in_trust() As String
            Get
                Return ResourceManager.GetString("additional_address_in_trust", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property additional_bonus() As String
            Get
                Return ResourceManager.GetString("additional_bonus", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property additional_bonus_clearing() As String
            Get
                Return ResourceManager.GetString("additional_bonus_clearing", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property additional_column() As String
            Get
                Return ResourceManager.GetString("additional_column", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property additional_core_night_shift() As String
            Get
                Return ResourceManager.GetString("additional_core_night_shift", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property additional_details() As String
            Get
                Return ResourceManager.GetString("additional_details", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property additional_email() As String
            Get
                Return ResourceManager.GetString("additional_email", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property additional_emails() As String
            Get
                Return ResourceManager.GetString("additional_emails", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property additional_extra_work() As String
            Get
                Return ResourceManager.GetString("additional_extra_work", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property additional_holiday() As String
            Get
                Return ResourceManager.GetString("additional_holiday", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property additional_info() As String
            Get
                Return ResourceManager.GetString("additional_info", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property additional_info_for_this_job() As String
            Get
                Return ResourceManager.GetString("additional_info_for_this_job", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property additional_information() As String
            Get
                Return ResourceManager.GetString("additional_information", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property additional_information_client() As String
            Get
                Return ResourceManager.GetString("additional_information_client", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property additional_information_needed() As String
            Get
                Return ResourceManager.GetString("additional_information_needed", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property additional_module_consistency_check_basis() As String
            Get
                Return ResourceManager.GetString("additional_module_consistency_check_basis", resourceCulture)
            End Get
        End Property
        
        Public Shared ReadOnly Property additional_module_consistency_check_report_articles() As String
            Get
                Return ResourceManager.GetString("additional_module_consistency_check_report_articles", resourceCulture)
            End Get
        End Property
    End Class
End Namespace
