Partial Public Class Form_GUI
    Inherits Form
    ''' <summary>
    ''' Sum of max_cores() over running jobs: job_starten adds, Durchlauf subtracts on finish,
    ''' read_jobs restores it. A job starts only if this stays within the smaller of cores and
    ''' licenses.
    ''' </summary>
    Public threads As Integer = 0
    Public windows_netpath(1) As String
    Dim windows_netzhosts(3, 1) As String
    Dim states(4, 1) As String
    ''' <summary>
    ''' Row 1 holds the recipient name and row 2 the address, with entries from index 1.
    ''' </summary>
    Public mail(2, 1) As String
    Dim jobstatus(12, 1) As String

    ' --- List of Jobs ---
    Private WithEvents Queue1 As Queue
    Public Delegate Sub LDhandler()
    Public list_of_waiting_jobs As New List(Of Job)
    Public list_of_running_jobs As New List(Of Job)

    Public Sub New()
        InitializeComponent()
        Queue1 = New Queue
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
End Class
