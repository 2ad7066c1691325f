' Stand-in for the Windows Scripting Runtime (COM, ProgId Scripting.FileSystemObject), which does
' not exist outside Windows. CreateObject("Scripting.FileSystemObject") finds this class of the
' program by its ProgId. Only the members the program calls: CreateTextFile, OpenTextFile and the
' text stream's Writeline, readline, AtEndOfStream and Close.
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Text

<ProgId("Scripting.FileSystemObject")>
Public Class FileSystemObject

    ' The system's code page here is UTF-8, written without a byte order mark as an ANSI file has none.
    Private ReadOnly ansi As Encoding = New UTF8Encoding(False)

    ' overwrite False refuses an existing file; unicode False writes the system's code page.
    Public Function CreateTextFile(ByVal pfad As String, Optional ByVal overwrite As Boolean = False, Optional ByVal unicode As Boolean = False) As TextStream
        If Not overwrite And File.Exists(pfad) Then Throw New IOException("File already exists: " & pfad)
        Return New TextStream(New StreamWriter(pfad, False, If(unicode, Encoding.Unicode, ansi)))
    End Function

    ' iomode 1 reads, 2 writes anew, 8 appends; create False refuses a missing file.
    Public Function OpenTextFile(ByVal pfad As String, Optional ByVal iomode As Integer = 1, Optional ByVal create As Boolean = False) As TextStream
        If Not create And Not File.Exists(pfad) Then Throw New FileNotFoundException("File not found", pfad)
        If iomode = 1 Then Return New TextStream(New StreamReader(pfad, ansi))
        Return New TextStream(New StreamWriter(pfad, iomode = 8, ansi))
    End Function
End Class

Public Class TextStream
    Private leser As StreamReader
    Private schreiber As StreamWriter

    Friend Sub New(ByVal reader As StreamReader)
        leser = reader
    End Sub

    Friend Sub New(ByVal writer As StreamWriter)
        schreiber = writer
        schreiber.NewLine = vbCrLf
    End Sub

    Public Sub Writeline(Optional ByVal text As String = "")
        schreiber.WriteLine(text)
    End Sub

    Public Function readline() As String
        Return leser.ReadLine()
    End Function

    Public ReadOnly Property AtEndOfStream As Boolean
        Get
            Return leser.Peek() = -1
        End Get
    End Property

    Public Sub Close()
        If leser IsNot Nothing Then leser.Close()
        If schreiber IsNot Nothing Then schreiber.Close()
    End Sub
End Class
