Partial Public Class Form_GUI
    Inherits Form
    Public threads As Integer = 0
    ''' <summary>
    ''' VB array bounds are upper indices, so (1) gives two slots, 0 and 1. Each 2-D array below is
    ''' likewise sized one more than each bound, such as 4 by 2 here.
    ''' </summary>
    Public windows_netpath(1) As String
    Dim windows_netzhosts(3, 1) As String
    ''' <summary>
    ''' Five rows of two columns.
    ''' </summary>
    Dim states(4, 1) As String
    Public mail(2, 1) As String
    ''' <summary>
    ''' Thirteen rows of two columns.
    ''' </summary>
    Dim jobstatus(12, 1) As String

    ' --- List of Jobs ---
    Private WithEvents Queue1 As Queue
    Public Delegate Sub LDhandler()
    ''' <summary>
    ''' The four progress bar and label sets below give the form room to show at most four running
    ''' jobs at once.
    ''' </summary>
    Public list_of_waiting_jobs As New List(Of Job)
    Public list_of_running_jobs As New List(Of Job)

    ''' <summary>
    ''' InitializeComponent must run first, because it creates every control declared above and any
    ''' code touching them before it would meet Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        ' Assigning a WithEvents field is what attaches its Handles methods, so no Queue1 events
        ' are handled before this line. Assigning a new Queue later would detach the old one.
        Queue1 = New Queue
    End Sub

    ''' <summary>
    ''' Components are released only when disposing is True. When it is False, the call comes from
    ''' finalization, and other managed objects must not be touched. The base call runs in both
    ''' cases.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
End Class
