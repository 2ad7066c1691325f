' Describes one stage of a job: its solver type, precision, core count, state count, time text and
' a back-reference to the owning Job. Job.add_stage sets the job link and the is_first flag. A new
' stage defaults to DMP solver and single precision, and switching it to implicit forces double
' precision. write_stage writes the stage as a nested element inside Job.write_job, and
' get_solver_param turns the solver type, core count and precision into command-line arguments.
Imports System.IO

Public Class Stage
    Private m_stagename As String = ""
    Private m_stage_id As Integer
    Private m_solvertype As String = "DMP"
    Private m_precision As String = "SP"
    Private m_nr_states As Integer = 0
    Private m_cores As Integer
    Private m_is_implicit As Boolean = False
    Private m_time As String
    ''' <summary>
    ''' Set by Job.add_stage when the stage is added.
    ''' </summary>
    Private m_job As Job
    ''' <summary>
    ''' Only the first stage added to a job gets True.
    ''' </summary>
    Private m_is_first As Boolean = False

    Public Property stagename() As String
        Get
            Return m_stagename
        End Get
        Set(ByVal Value As String)
            m_stagename = Value
        End Set
    End Property

    Public Property stage_id() As Integer
        Get
            Return m_stage_id
        End Get
        Set(ByVal Value As Integer)
            m_stage_id = Value
        End Set
    End Property

    Public Property solvertype() As String
        Get
            Return m_solvertype
        End Get
        Set(ByVal Value As String)
            m_solvertype = Value
        End Set
    End Property

    Public Property precision() As String
        Get
            Return m_precision
        End Get
        Set(ByVal Value As String)
            m_precision = Value
        End Set
    End Property

    Public Property nr_states() As Integer
        Get
            Return m_nr_states
        End Get
        Set(ByVal Value As Integer)
            m_nr_states = Value
        End Set
    End Property

    Public Property cores() As Integer
        Get
            Return m_cores
        End Get
        Set(ByVal Value As Integer)
            m_cores = Value
        End Set
    End Property

    ''' <summary>
    ''' Setting True also sets precision to "DP". Setting False leaves precision as it is, and
    ''' setting precision after this can overwrite the "DP".
    ''' </summary>
    Public Property is_implicit() As Boolean
        Get
            Return m_is_implicit
        End Get
        Set(ByVal Value As Boolean)
            m_is_implicit = Value
            If Value Then m_precision = "DP"
        End Set
    End Property

    Public Property time() As String
        Get
            Return m_time
        End Get
        Set(ByVal Value As String)
            m_time = Value
        End Set
    End Property

    Public Property job() As Job
        Get
            Return m_job
        End Get
        Set(ByVal Value As Job)
            m_job = Value
        End Set
    End Property

    Public Property is_first() As Boolean
        Get
            Return m_is_first
        End Get
        Set(ByVal Value As Boolean)
            m_is_first = Value
        End Set
    End Property

    ''' <summary>
    ''' Called by Job.write_job inside its job element. The caller owns the writer.
    ''' </summary>
    Public Sub write_stage(ByVal file As StreamWriter)
        file.WriteLine("        <stage>")
        file.WriteLine("            <stagename>" + m_stagename + "</stagename>")
        file.WriteLine("            <stage_id>" & m_stage_id & "</stage_id>")
        file.WriteLine("            <solvertype>" + m_solvertype + "</solvertype>")
        file.WriteLine("            <precision>" + m_precision + "</precision>")
        file.WriteLine("            <nr_states>" & m_nr_states & "</nr_states>")
        file.WriteLine("            <cores>" & m_cores & "</cores>")
        file.WriteLine("            <is_implicit>" & m_is_implicit & "</is_implicit>")
        file.WriteLine("            <time>" + m_time + "</time>")
        file.WriteLine("            <is_first>" & m_is_first & "</is_first>")
        file.WriteLine("        </stage>")

    End Sub

    ''' <summary>
    ''' DMP spreads the cores over processes and SMP over threads. With 8 cores, DMP and "SP" this
    ''' gives "-nt 1 -np 8 -sp", and SMP with "DP" gives "-nt 8 -np 1 -dp". Any other solver type
    ''' leaves only " -sp" or " -dp". Every precision other than "SP" counts as double.
    ''' </summary>
    Public Function get_solver_param() As String
        Dim st As String
        If m_solvertype = "DMP" Then
            st = "-nt 1 -np " & m_cores
        ElseIf m_solvertype = "SMP" Then
            st = "-nt " & m_cores & " -np 1"
        Else
            st = ""
        End If

        If m_precision = "SP" Then
            Return st + " -sp"
        Else
            Return st + " -dp"
        End If


    End Function

End Class
