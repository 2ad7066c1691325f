' Holds one queued job: its input file name and path, project type, run status, progress, and a
' list of Stage objects. add_stage appends each stage, links it back to this job and flags the
' first one, so stages must be added in run order. Output and config file names, the license
' argument and the core demand are worked out from the filename, the project type and the stages.
' write_job writes the job fields and then every stage as nested element lines to a StreamWriter
' that the caller opens and closes.
Imports System.IO

Public Class Job

    Private m_filename As String
    Private m_filepath As String
    Private m_project_type As String
    Private m_max_iterations As Integer = 0
    Private m_optional_arguments As String
    ''' <summary>
    ''' New jobs start as "waiting"; other status values are set from outside.
    ''' </summary>
    Private m_status As String = "waiting"
    Private m_start_time As Date
    ''' <summary>
    ''' Kept within 0 to 100 by the progression setter.
    ''' </summary>
    Private m_progression As Double = 0
    Private m_current_stage As String

    ''' <summary>
    ''' Starts True and turns False when the second stage is added; it can also be set directly.
    ''' </summary>
    Private m_is_single_stage As Boolean = True

    Private m_nr_stages As Integer = 0
    Private m_nr_first_stage As Integer = 0

    ''' <summary>
    ''' Slot 0 is never filled: stages are stored at indexes 1 to m_nr_stages.
    ''' </summary>
    Private stages(0) As Stage

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Each call grows the array by one and stores the stage at the new top index, so after three
    ''' calls stages(1) to stages(3) are filled. Only the stage added first gets is_first set.
    ''' </summary>
    Public Sub add_stage(ByRef new_stage As Stage)
        m_nr_stages = m_nr_stages + 1
        ReDim Preserve stages(m_nr_stages)
        new_stage.job = Me
        If m_nr_stages = 1 Then new_stage.is_first = True
        stages(m_nr_stages) = new_stage
        If m_nr_stages > 1 Then m_is_single_stage = False
    End Sub

    ''' <summary>
    ''' id is 1-based: 0 gives the empty slot (Nothing) and a value above nr_stages throws
    ''' IndexOutOfRangeException.
    ''' </summary>
    Public Function stage(ByVal id As Integer) As Stage
        Return stages(id)
    End Function


    ''' <summary>
    ''' InStr gives 0 when not found, so the Or test is true when either text appears anywhere in
    ''' the name. The name is cut at its last dot: "part.pc" gives "part.out", and "run.opt_inp"
    ''' gives "run_outifo.lis". Any other name gives "".
    ''' </summary>
    Public Function outfile() As String
        If InStr(m_filename, ".pre") Or InStr(m_filename, ".pc") Then
            Return Left(m_filename, InStrRev(m_filename, ".") - 1) + ".out"
        ElseIf InStr(m_filename, ".opt_inp") Then
            Return Left(m_filename, InStrRev(m_filename, ".") - 1) + "_outifo.lis"
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' Same test as outfile: "part.pre" gives "part.cfg"; other names give "".
    ''' </summary>
    Public Function cfgfile() As String
        If InStr(m_filename, ".pre") Or InStr(m_filename, ".pc") Then
            Return Left(m_filename, InStrRev(m_filename, ".") - 1) + ".cfg"
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' Returns 0 when the job has no stages.
    ''' </summary>
    Public Function max_cores() As Integer
        'returns the max amount of cores required by any stage
        Dim i As Integer
        Dim max As Integer = 0
        For i = 1 To m_nr_stages
            If max < stages(i).cores Then max = stages(i).cores
        Next
        Return max
    End Function

    ''' <summary>
    ''' The leading space lets the result be appended straight onto a command line. STAMP and
    ''' AUTOSTAMP share one license, as do FORM and PAMFORM; unknown types get "".
    ''' </summary>
    Public Function lic() As String
        If m_project_type = "AUTOSTAMP" Or m_project_type = "STAMP" Then
            Return " -lic STAMP"
        ElseIf m_project_type = "PAMFORM" Or m_project_type = "FORM" Then
            Return " -lic FORM"
        ElseIf m_project_type = "CRASH" Then
            Return " -lic CRASHSAF"
        Else
            Return ""
        End If
    End Function


    Public ReadOnly Property nr_stages As Integer
        Get
            Return m_nr_stages
        End Get
    End Property

    Public Property nr_first_stage() As Integer
        Get
            Return m_nr_first_stage
        End Get
        Set(ByVal Value As Integer)
            m_nr_first_stage = Value
        End Set
    End Property

    Public Property filename() As String
        Get
            Return m_filename
        End Get
        Set(ByVal Value As String)
            m_filename = Value
        End Set
    End Property

    Public Property filepath() As String
        Get
            Return m_filepath
        End Get
        Set(ByVal Value As String)
            m_filepath = Value
        End Set
    End Property

    Public Property project_type() As String
        Get
            Return m_project_type
        End Get
        Set(ByVal Value As String)
            m_project_type = Value
        End Set
    End Property

    Public Property max_iterations() As Integer
        Get
            Return m_max_iterations
        End Get
        Set(ByVal Value As Integer)
            m_max_iterations = Value
        End Set
    End Property

    Public Property optional_arguments() As String
        Get
            Return m_optional_arguments
        End Get
        Set(ByVal Value As String)
            m_optional_arguments = Value
        End Set
    End Property

    Public Property status() As String
        Get
            Return m_status
        End Get
        Set(ByVal Value As String)
            m_status = Value
        End Set
    End Property

    Public Property start_time() As Date
        Get
            Return m_start_time
        End Get
        Set(ByVal Value As Date)
            m_start_time = Value
        End Set
    End Property

    Public Property progression() As Double
        Get
            Return m_progression
        End Get
        Set(ByVal Value As Double)
            ' Clamps instead of rejecting: 150 is stored as 100 and -5 as 0.
            If Value < 0 Then Value = 0
            If Value > 100 Then Value = 100
            m_progression = Value
        End Set
    End Property

    Public Property current_stage() As String
        Get
            Return m_current_stage
        End Get
        Set(ByVal Value As String)
            m_current_stage = Value
        End Set
    End Property

    ''' <summary>
    ''' Setting this by hand is not checked against nr_stages, and a later add_stage can set it back
    ''' to False.
    ''' </summary>
    Public Property is_single_stage() As Boolean
        Get
            Return m_is_single_stage
        End Get
        Set(ByVal Value As Boolean)
            m_is_single_stage = Value
        End Set

    End Property

    ''' <summary>
    ''' Numbers, Date and Boolean values are turned into text by VB's string conversion with the
    ''' current culture. String fields are written as they are.
    ''' </summary>
    Public Sub write_job(ByVal file As StreamWriter)
        file.WriteLine("    <job>")
        file.WriteLine("        <filename>" + m_filename + "</filename>")
        file.WriteLine("        <filepath>" + m_filepath + "</filepath>")
        file.WriteLine("        <project_type>" + m_project_type + "</project_type>")
        file.WriteLine("        <max_iterations>" & m_max_iterations & "</max_iterations>")
        file.WriteLine("        <optional_arguments>" + m_optional_arguments + "</optional_arguments>")
        file.WriteLine("        <status>" + m_status + "</status>")
        file.WriteLine("        <start_time>" & m_start_time & "</start_time>")
        file.WriteLine("        <progression>" & m_progression & "</progression>")
        file.WriteLine("        <current_stage>" + m_current_stage + "</current_stage>")

        file.WriteLine("        <nr_stages>" & m_nr_stages & "</nr_stages>")
        file.WriteLine("        <nr_first_stage>" & m_nr_first_stage & "</nr_first_stage>")

        Dim i As Integer
        ' Starts at 1 to skip the empty slot 0, so stages are written in the order they were
        ' added.
        For i = 1 To m_nr_stages
            stages(i).write_stage(file)
        Next

        file.WriteLine("    </job>")
    End Sub

End Class
