Imports System.Net

Public Class CERPCommandLineInterpreter

    ''' <summary>
    ''' A handler sets isLineFeed to False to suppress the blank line CommandExecute writes
    ''' afterwards.
    ''' </summary>
    Delegate Sub CommandExecutedEventHandler(ByVal parsedline As String, ByVal commandlist As List(Of CERPCommandLineInterpreterCommand), ByVal args As List(Of String), ByRef isLineFeed As Boolean)
    Delegate Sub MessageOutputEventHandler(ByVal msg As String)
    Public Event MessageOutput As MessageOutputEventHandler
    Public Event CommandExecuted As CommandExecutedEventHandler

    '   Default-String for the Banner of the CommandLineInterpreter
    '   Change this value in the constructor to a more useful one.
    Protected m_Banner As String = "C-ERP Command Line Interpreter" & vbCrLf & "Version 2.0 Copyright ©2011 Beispiel Software GbR."

    '   A string that is shown to the user as the base help message 
    '   of the CommandLineInterpreter. Should be set in the constructor
    Protected m_BaseHelpMessage As String = "C-ERP CommandLine Interpreter (CLI) Befehle."

    '   The initial default prompt. Change this in the constructor
    '   to a more usefule one.
    Protected m_Prompt As String = "1>"

    '   Holds the RootCommand
    Protected Friend m_RootCommand As CERPCommandLineInterpreterCommand

    '   A list of commands that have been executed as a result
    '   of the parsed command.
    Protected Friend m_commandlist As List(Of CERPCommandLineInterpreterCommand)

    '   Set to false if there is no need for an additional line-feed
    '   after the command has been executed by the interpreter UI
    Protected m_isLineFeed As Boolean = True

    ''' <summary>
    ''' ShowPrompt uses this value, not m_Prompt, so setting Prompt does not change what ShowPrompt
    ''' shows.
    ''' </summary>
    Private mPrompt As String = CERPResourceManager.ResourceManager.GetString("ProductShortName") & "@%IP%>"
    Private mIP As IPAddress = System.Net.IPAddress.Parse("127.0.0.1")

    Public Sub Initialize()
        ' Must run before CreateCommand or Parse. The root takes BaseHelpMessage as it is at this
        ' call, so later changes do not reach it.
        Me.m_RootCommand = New CERPCommandLineInterpreterCommand(Me, "", Me.m_BaseHelpMessage, True, Nothing)
    End Sub
    Public Property IPAdress As IPAddress
        Get
            Return mIP
        End Get
        Set(value As IPAddress)
            mIP = value
        End Set
    End Property
    Public Property Prompt() As String
        Get
            Return Me.m_Prompt
        End Get
        Set(ByVal Value As String)
            Me.m_Prompt = Value
        End Set
    End Property
    Public Property BaseHelpMessage() As String
        Get
            Return Me.m_BaseHelpMessage
        End Get
        Set(ByVal Value As String)
            Me.m_BaseHelpMessage = Value
        End Set
    End Property
    Public Property Banner() As String
        Get
            Return Me.m_Banner
        End Get
        Set(ByVal Value As String)
            Me.m_Banner = Value
        End Set
    End Property
    Public Overridable Sub Output(Optional ByVal msg As String = "", Optional ByVal isLineFeed As Boolean = True)
        ' Output appends CRLF by default.
        If isLineFeed Then msg &= vbCrLf
        Me.OnMessageOutput(msg)
    End Sub
    Public Overridable Sub CommandExecute(parsedline As String, commandlist As List(Of CERPCommandLineInterpreterCommand), args As List(Of String))
        ' Reset before each command so a handler's earlier suppression does not carry over.
        ' Handlers clear it through the ByRef argument in OnCommandExecuted.
        Me.m_isLineFeed = True
        Me.OnCommandExecuted(parsedline, commandlist, args)
        If Me.m_isLineFeed Then Output("")
    End Sub
    Public Overridable Sub OnMessageOutput(msg As String)
        RaiseEvent MessageOutput(msg)
    End Sub
    Public Overridable Sub OnCommandExecuted(ByVal parsedline As String, ByVal commandlist As List(Of CERPCommandLineInterpreterCommand), ByVal args As List(Of String))
        RaiseEvent CommandExecuted(parsedline, commandlist, args, Me.m_isLineFeed)
    End Sub
    Public Sub ShowPrompt()
        RaiseEvent MessageOutput(vbCrLf & mPrompt.Replace("%IP%", mIP.ToString))
    End Sub
    Public Sub ShowCLIBanner()
        RaiseEvent MessageOutput(Me.m_Banner & vbCrLf)
    End Sub

    ''' <summary>
    ''' The last space-separated word is the new command, and the words before it name existing
    ''' commands from the root. Example: "db show tables" adds "tables" under "show", which must
    ''' already exist under "db".
    ''' </summary>
    Public Overridable Sub CreateCommand(ByVal commandline As String, _
                                        Optional ByVal helpmsg As String = "", _
                                        Optional ByVal noaction As Boolean = False, _
                                        Optional ByVal params()() As String = Nothing)
        If Me.m_RootCommand Is Nothing Then _
            Throw New CERPException(CERPExcFac.Warning, "Es wurde kein RootCommand für diesen CommandLineInterpreter initialisiert. Rufen Sie die Methode Initialize() des CommandLineInterpreters auf, bevor Sie Commands erstellen", Nothing, False)

        Dim command As String = ""
        If commandline.Contains(" ") Then
            '   Second part of the commandline is the command,
            '   the first part is the path
            command = commandline.Substring(commandline.LastIndexOf(" ") + 1)
            commandline = commandline.Substring(0, commandline.LastIndexOf(" "))
        Else
            '   The whole commandline is the command, we have
            '   no path
            command = commandline
            commandline = ""
        End If
        ' An empty path splits into one empty part, which is skipped, so the command attaches to
        ' the root.
        Dim pathparts() As String = commandline.Split(" ")

        '   Now check for the validity of the command path 
        Dim cmd As CERPCommandLineInterpreterCommand = Me.m_RootCommand
        For Each part As String In pathparts
            If part <> "" Then
                ' Path parts are matched lower-cased and trimmed. Empty parts from double spaces
                ' are skipped.
                If cmd.SubCommands.Keys.Contains(part.ToLower.Trim) Then

                    '   Path part matches a sub command
                    cmd = cmd.SubCommands(part.ToLower.Trim)

                Else
                    '   Invalid command path! This leads to an exception
                    '   of type CERPExcFac.Warning, since this is most 
                    '   probably no fatal error, but rather a programming 
                    '   bug
                    Throw New CERPException(CERPExcFac.Warning, "Der angegebene Pfad für das neue CommandLineInterpreter-Command ist ungültig.", Nothing, False)
                End If
            End If
        Next

        '   Leaf parent of the commandline found, add the 
        '   new command
        cmd.Add(New CERPCommandLineInterpreterCommand(Me, command, helpmsg, noaction, params))

    End Sub
    Public Sub Parse(ByVal commandline As String)
        ' The executed-command list is rebuilt on every Parse.
        Me.m_commandlist = New List(Of CERPCommandLineInterpreterCommand)
        Me.m_RootCommand.Parse(commandline, "")
    End Sub
End Class
