' Records failures and messages for the application and defines two provider-specific database
' classes. LogException formats an exception, writes it to the Windows event log, and then always
' passes the same text to a private overload that appends it to a per-day file under a fixed
' folder. LogMessage appends plain text, tagged with the process name, to one undated file in that
' same folder. OleDatabase and SqlServerDatabase only pass a provider name to the AcessoDB base
' constructor.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Diagnostics.Process
Imports System.Diagnostics.EventLogEntryType
Imports System.IO.File
Imports System.IO.Directory
Imports System.IO.StreamWriter

''' <summary>
''' Because the class is NotInheritable and its constructor is private, it is used only through its
''' shared members.
''' </summary>
Public NotInheritable Class LogDAL

    Private Sub New()
    End Sub

    ''' <summary>
    ''' This one folder holds both log files and is the folder created when missing.
    ''' </summary>
    Private Shared caminhoLog As String = "c:\dados\log"

    Public Shared Sub LogException(ByVal e As Exception)
        ' A newline is appended to each value, so every label after the first begins on its own
        ' line.
        Dim message As String = String.Format("Date & Time : {0}" & "Message     : {1}" & "Source      : {2}" & "StackTrace  : {3}" & "Target Site : {4}" & "Computer Name : {5}", _
                                              DateTime.Now.ToString() & Environment.NewLine, _
                                              e.Message & Environment.NewLine, _
                                              e.Source & Environment.NewLine, _
                                              e.StackTrace & Environment.NewLine, _
                                              e.TargetSite.ToString() & Environment.NewLine, _
                                              Environment.MachineName & Environment.NewLine)

        Dim sSource As String

        ' The event source is the running process name plus ".EXE".
        sSource = GetCurrentProcess.ProcessName + ".EXE"

        Try

            ' Create a new EventLog instance.
            Using eventLogger As EventLog = New EventLog()
                eventLogger.Source = sSource


                ' Write an entry to the event log.
                eventLogger.WriteEntry(message, EventLogEntryType.[Error])
            End Using

        Catch
        Finally
            ' Finally runs whether or not the event log write succeeded, and the empty Catch hides
            ' event log errors, so the file copy is written in both cases.
            LogException(message, caminhoLog)
        End Try

    End Sub

    Private Shared Sub LogException(ByVal exceptionMessage As String, ByVal applicationPath As String)
        ' The MMddyyyy stamp gives each calendar day its own exception file.
        Dim filePath As String = applicationPath & "\ExceptionLog" & System.DateTime.Now.ToString("MMddyyyy") & ".txt"
        Dim fs As System.IO.FileStream = Nothing
        Dim sw As System.IO.StreamWriter = Nothing
        Try
            ' An existing file gets a separator line before the new entry, while a new file starts
            ' directly with the entry.
            If System.IO.File.Exists(filePath) Then
                fs = New System.IO.FileStream(filePath, System.IO.FileMode.Append, System.IO.FileAccess.Write)
                sw = New System.IO.StreamWriter(fs)
                sw.WriteLine(Environment.NewLine & "------------------------------" & Environment.NewLine)
                sw.WriteLine(exceptionMessage)
            Else
                ' The only caller passes caminhoLog as applicationPath, so this creates the file's
                ' own folder.
                If Not System.IO.Directory.Exists(caminhoLog) Then
                    System.IO.Directory.CreateDirectory(caminhoLog)
                End If
                fs = New System.IO.FileStream(filePath, System.IO.FileMode.Create, System.IO.FileAccess.Write)
                sw = New System.IO.StreamWriter(fs)
                sw.WriteLine(exceptionMessage)
            End If
            sw.Flush()
        Catch ex As Exception
            ' File errors reach the caller, but only after Finally has closed the streams.
            Throw ex
        Finally
            ' Closing the writer also closes the stream beneath it, so the later Close and Dispose
            ' calls just repeat that.
            If sw IsNot Nothing Then sw.Close()
            If fs IsNot Nothing Then fs.Close()
            If sw IsNot Nothing Then sw.Dispose()
            If fs IsNot Nothing Then fs.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Every message goes into one undated file, prefixed with the process name.
    ''' </summary>
    Public Shared Sub LogMessage(ByVal Message As String)
        Dim Logger As System.IO.StreamWriter = Nothing
        Dim File As System.IO.FileStream = Nothing

        ' Get path of Log File
        Dim logFilePath As String = caminhoLog & "\MensagemLog.txt"

        Try
            ' Create a new instance of a Log Writer object
            If System.IO.File.Exists(logFilePath) Then
                File = New System.IO.FileStream(logFilePath, System.IO.FileMode.Append, System.IO.FileAccess.Write)
                Logger = New System.IO.StreamWriter(File)
                Logger.WriteLine(Environment.NewLine & "------------------------------" & Environment.NewLine)
                Logger.WriteLine(GetCurrentProcess().ProcessName & " : " & Message)
            Else
                If Not System.IO.Directory.Exists(caminhoLog) Then
                    System.IO.Directory.CreateDirectory(caminhoLog)
                End If
                File = New System.IO.FileStream(logFilePath, System.IO.FileMode.Create, System.IO.FileAccess.Write)
                Logger = New System.IO.StreamWriter(File)
                Logger.WriteLine(GetCurrentProcess().ProcessName & " : " & Message)
            End If

            Logger.Flush()

        Catch ex As Exception
            Throw ex
        Finally
            If Logger IsNot Nothing Then Logger.Close()
            If File IsNot Nothing Then File.Close()
            If Logger IsNot Nothing Then Logger.Dispose()
            If File IsNot Nothing Then File.Dispose()
        End Try

    End Sub

End Class


Public Class OleDatabase
    Inherits AcessoDB

    ''' <summary>
    ''' "MS Access" is the provider name this class hands to the base.
    ''' </summary>
    Public Sub New()
        ' Chama o construtor da classe base...
        MyBase.New("MS Access")
    End Sub

    ''' <summary>
    ''' Passes the given connection string along with the same provider name.
    ''' </summary>
    Public Sub New(ByVal connectionString As String)
        MyBase.New("MS Access", connectionString)
    End Sub

End Class

Public Class SqlServerDatabase
    Inherits AcessoDB

    Public Sub New()
        ' The only constructor, and it supplies no connection string.
        MyBase.New("SQL Server")
    End Sub

End Class
