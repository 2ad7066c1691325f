Partial Public Class Form_GUI
    Inherits System.Windows.Forms.Form

    'Declare all PUBLIC Variables
    'Remember: Variables declared with Dim have Private Scope (Only in Form module accessible)
    Public default_nt As Integer
    ''' <summary>
    ''' Declared without bounds, so the array is Nothing until code assigns or ReDims it, and
    ''' reading its Length or an element before that throws a NullReferenceException.
    ''' </summary>
    Public jobs() As String
    ''' <summary>
    ''' Paired with folder_quiv_linux below: the Windows and Linux forms of the folder are held as
    ''' two separate strings, so a change to one does not update the other.
    ''' </summary>
    Public folder_quiv_win As String
    Public folder_quiv_linux As String
    Public gui_batch As String
    ''' <summary>
    ''' Integer fields with no initializer start at 0 when the form is created. This holds for
    ''' number_of_cores, number_of_lics, queue_sleep, timeout and the counters below, until other
    ''' code sets them.
    ''' </summary>
    Public number_of_cores As Integer
    Public number_of_lics As Integer
    Public programmverz As String
    ''' <summary>
    ''' Starts as False, like any Boolean field without an initializer.
    ''' </summary>
    Public qstatus As Boolean
    Public queue_sleep As Integer
    Public smtp As String
    Public solver_crash_nor As String
    ''' <summary>
    ''' Each of the five Windows solver strings here has a solver_linux_ partner with the same
    ''' suffix: crash_nor, stamp_opt, stamp_lin, stamp_nor and form_nor. A new Windows entry
    ''' therefore needs a matching Linux one to keep the pairs complete.
    ''' </summary>
    Public solver_stamp_opt As String
    Public solver_stamp_lin As String
    Public solver_stamp_nor As String
    Public solver_form_nor As String
    Public solver_linux_stamp_nor As String
    Public solver_linux_form_nor As String
    Public solver_linux_crash_nor As String
    Public solver_linux_stamp_opt As String
    Public solver_linux_stamp_lin As String
    ''' <summary>
    ''' Double field that starts at 0.0 until it is assigned.
    ''' </summary>
    Public time As Double
    Public timeout As Integer
    Public windows_exportdir As String
    ''' <summary>
    ''' Counter that starts at 0 along with zaehler_jobs below. Being Public, any code that holds
    ''' the form can change it, so its value is only as consistent as every writer keeps it.
    ''' </summary>
    Public zaehler_masterpre As Integer
    ''' <summary>
    ''' Friend WithEvents lets Handles clauses in this class attach to the control's events.
    ''' Assigning a new control to the field moves those handlers to the new control.
    ''' </summary>
    Friend WithEvents Button_opt_args As System.Windows.Forms.Button
    Friend WithEvents Button_RemPre As System.Windows.Forms.Button
    Public zaehler_jobs As Integer
    Friend WithEvents Label_opt_arg As System.Windows.Forms.Label
    Friend WithEvents Label_used_CPUs As System.Windows.Forms.Label
    ''' <summary>
    ''' Public string that stays Nothing until assigned, not an empty string.
    ''' </summary>
    Public default_opt_arg As String
    ''' <summary>
    ''' Holds a Job reference that is Nothing until code assigns one, so any member access before
    ''' then must check for Nothing first.
    ''' </summary>
    Public job_in_definition As Job

    ''' <summary>
    ''' Private, so only code inside Form_GUI can reach this container.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    Friend WithEvents Button_Pickpre As System.Windows.Forms.Button
    Friend WithEvents Button_Up As System.Windows.Forms.Button
    Friend WithEvents Button_Down As System.Windows.Forms.Button
    Friend WithEvents Button_Delete As System.Windows.Forms.Button
    Friend WithEvents Button_Queuestop As System.Windows.Forms.Button
    Friend WithEvents Label_Job As System.Windows.Forms.Label
    Friend WithEvents Label_Stage As System.Windows.Forms.Label
    Friend WithEvents Label_Solver As System.Windows.Forms.Label
    Friend WithEvents Label_Type As System.Windows.Forms.Label
    Friend WithEvents Label_SPDP As System.Windows.Forms.Label
    Friend WithEvents Label_CPUs As System.Windows.Forms.Label
    Friend WithEvents lblPrefile As System.Windows.Forms.Label
    ''' <summary>
    ''' MainMenu and MenuItem are the older Windows Forms menu classes. The menu fields below are of
    ''' these types and not ToolStrip types.
    ''' </summary>
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents Label_Job1 As System.Windows.Forms.Label
    Friend WithEvents ProgressBar_Job1 As System.Windows.Forms.ProgressBar
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ListBox_Joblist As System.Windows.Forms.ListBox
    Friend WithEvents MenuItem_Close As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem_Queue As System.Windows.Forms.MenuItem
    Friend WithEvents Button_Queuestart As System.Windows.Forms.Button
    Friend WithEvents Label_Res1 As System.Windows.Forms.Label
    Friend WithEvents ProgressBar_Job2 As System.Windows.Forms.ProgressBar
    Friend WithEvents Label_Res2 As System.Windows.Forms.Label
    Friend WithEvents Label_Job2 As System.Windows.Forms.Label
    Friend WithEvents ProgressBar_Job3 As System.Windows.Forms.ProgressBar
    Friend WithEvents Label_Res3 As System.Windows.Forms.Label
    Friend WithEvents Label_Job3 As System.Windows.Forms.Label
    Friend WithEvents ProgressBar_Job4 As System.Windows.Forms.ProgressBar
    Friend WithEvents Label_Res4 As System.Windows.Forms.Label
    Friend WithEvents Label_Job4 As System.Windows.Forms.Label
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem_Mail As System.Windows.Forms.MenuItem
    Friend WithEvents ListBox_Job As System.Windows.Forms.ListBox
    Friend WithEvents Button_Apply As System.Windows.Forms.Button
    Friend WithEvents Button_SMP As System.Windows.Forms.Button
    Friend WithEvents Button_DMP As System.Windows.Forms.Button
    Friend WithEvents Button_SP As System.Windows.Forms.Button
    Friend WithEvents Button_DP As System.Windows.Forms.Button
    Friend WithEvents Button_Plus As System.Windows.Forms.Button
    Friend WithEvents Button_Minus As System.Windows.Forms.Button
    Friend WithEvents RadioButton_unten As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_oben As System.Windows.Forms.RadioButton
    Friend WithEvents Button_LOG As System.Windows.Forms.Button
    Friend WithEvents MenuItem_Hilfe As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem_Version As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem_Doku As System.Windows.Forms.MenuItem
    Friend WithEvents Label_Log As System.Windows.Forms.Label
    Friend WithEvents Label_Status As System.Windows.Forms.Label
    Friend WithEvents StatusBar As System.Windows.Forms.StatusBar
    ''' <summary>
    ''' Slots 1 to 16 each have five controls with the same number: Button_JobN, Button_OutN,
    ''' ProgressBar_JobN, Label_ResN and Label_JobN. A new slot needs all five.
    ''' </summary>
    Friend WithEvents Button_Out1 As System.Windows.Forms.Button
    ''' <summary>
    ''' The order in which these fields are declared does not set tab order or layout. Both depend
    ''' on the properties set on each control and on the order the controls are added to the form.
    ''' </summary>
    Friend WithEvents Button_Job1 As System.Windows.Forms.Button
    Friend WithEvents Button_Job2 As System.Windows.Forms.Button
    Friend WithEvents Button_Out2 As System.Windows.Forms.Button
    Friend WithEvents Button_Job3 As System.Windows.Forms.Button
End Class
