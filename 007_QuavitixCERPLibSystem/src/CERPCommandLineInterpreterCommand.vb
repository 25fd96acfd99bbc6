''' <summary>
''' Builds a tree of command nodes for a text command line. Each node holds a keyword, help text,
''' optional parameter help and its child nodes keyed by keyword. Parse takes the line one
''' space-separated token at a time: a token that matches a child's keyword appends that child to
''' the interpreter's m_commandlist and hands the rest of the line to it, so control walks down the
''' tree. Tokens that match no child become arguments of the deepest node reached, which then either
''' executes or reports an incomplete statement. A "?" or "help" token stops parsing and prints help
''' for the node reached so far.
''' </summary>
Public Class CERPCommandLineInterpreterCommand

  Protected m_keyword As String
  Protected m_Parent As CERPCommandLineInterpreterCommand
  ''' <summary>
  ''' Children are keyed by their lowercased, trimmed Keyword. The SortedList keeps help listings
  ''' alphabetical, and Add throws on a duplicate keyword.
  ''' </summary>
  Protected m_subcommands As New SortedList(Of String, CERPCommandLineInterpreterCommand)
  Protected m_cli As CERPCommandLineInterpreter
  Protected m_ParsedLine As String
  Protected m_helptext As String
  ''' <summary>
  ''' Each inner array is read as a pair: index 0 is the parameter name and index 1 is its
  ''' description. ShowHelp reads both, so each inner array needs at least two entries.
  ''' </summary>
  Protected m_helptextparameters As String()()
  ''' <summary>
  ''' When True, ending the line at this node prints an invalid-or-incomplete message instead of
  ''' running CommandExecute.
  ''' </summary>
  Protected m_IsNoAction As Boolean = False

  ''' <summary>
  ''' Holds the leftover tokens that matched no child keyword. Parse clears it on entry.
  ''' </summary>
  Protected m_args As New List(Of String)

  Public Property Keyword() As String
    Get
      ' The keyword is lowercased and trimmed when read, and the stored value is kept as given.
      ' Lookups compare against this form, and typed tokens are lowercased before comparing.
      Return m_keyword.ToLower.Trim
    End Get
    Set(ByVal value As String)
      m_keyword = value
    End Set
  End Property
  Public Property Parent() As CERPCommandLineInterpreterCommand
    Get
      Return m_Parent
    End Get
    Set(ByVal value As CERPCommandLineInterpreterCommand)
      m_Parent = value
    End Set
  End Property
  Public Property SubCommands() As SortedList(Of String, CERPCommandLineInterpreterCommand)
    Get
      Return m_subcommands
    End Get
    Set(ByVal value As SortedList(Of String, CERPCommandLineInterpreterCommand))
      m_subcommands = value
    End Set
  End Property
  Public ReadOnly Property HelpTextParameters As String()()
    Get
      Return m_helptextparameters
    End Get
  End Property
  Public Property HelpText() As String
    Get
      Return m_helptext
    End Get
    Set(ByVal value As String)
      m_helptext = value
    End Set
  End Property
  Public Property Arguments As List(Of String)
    Get
      Return m_args
    End Get
    Set(value As List(Of String))
      m_args = value
    End Set
  End Property

  Public Sub New(ByVal cli As CERPCommandLineInterpreter, ByVal keyword As String, ByVal helptext As String, Optional ByVal noaction As Boolean = False, Optional ByVal paramshelp As String()() = Nothing)

    m_cli = cli
    m_keyword = keyword
    m_helptext = helptext
    m_IsNoAction = noaction

    m_helptextparameters = paramshelp
  End Sub
  ''' <summary>
  ''' Stores cmd under its normalized keyword and makes this node its parent. ShowHelp walks that
  ''' parent chain to build the syntax line.
  ''' </summary>
  Public Sub Add(ByVal cmd As CERPCommandLineInterpreterCommand)

    m_subcommands.Add(cmd.Keyword, cmd)
    cmd.Parent = Me

  End Sub

  ''' <summary>
  ''' parsedline accumulates the matched keywords, each prefixed by a space. For example, parsing
  ''' "user add bob" from the root reaches the "add" node with parsedline " user add" and m_args
  ''' {"bob"}.
  ''' </summary>
  Public Sub Parse(ByVal cl As String, ByVal Optional parsedline As String = "")

    m_args.Clear()

    Dim kw As String
    Do

      If cl.Contains(" ") Then

        ' For "a  b", kw becomes "a" and the trimmed remainder becomes "b", so repeated spaces do
        ' not produce empty tokens in the middle of the line.
        kw = cl.Substring(0, cl.IndexOf(" "c)).Trim
        cl = cl.Substring(cl.IndexOf(" "c)).Trim

      Else
        kw = cl
        cl = ""
      End If


      ' Only the exact lowercase "help" or "?" triggers help here; other spellings go on to the
      ' keyword match.
      If kw = "?" Or kw = "help" Then
        ShowHelp(parsedline:=parsedline)
        Return
      End If

      'Try to find the current keyword inside the subcommandlist of the current command
      'If found, parse the next (command/keyword) element
      For Each cmd As CERPCommandLineInterpreterCommand In m_subcommands.Values

        ' The typed token is lowercased, and the Keyword property is already lowercased and
        ' trimmed, so matching ignores case.
        If cmd.Keyword = kw.ToLower Then
          m_cli.m_commandlist.Add(cmd)

          cmd.m_Parent = Me
          ' The child parses the rest of the line. Returning afterwards means execution happens
          ' once, at the deepest matched node, and never at the levels above it.
          cmd.Parse(cl:=cl, parsedline:=parsedline + " " + cmd.Keyword)

          'Once a valid keyword was found inside the commandlist, end the parse-procedure for this level,
          'further parse-operations will be done in the parse method of the parent class
          Return
        End If
      Next

      ' An empty token, as left by a leading space, is not kept as an argument.
      If Trim(kw).Length > 0 Then
        m_args.Add(kw)
      End If

    Loop Until cl = ""


    m_ParsedLine = parsedline

    If m_IsNoAction Then
      m_cli.Output("Die Anweisung ist ungültig oder unvollständig." & vbCrLf & "Geben Sie '" & Trim(m_ParsedLine & " ?'") & " für weitere Informationen ein.", True)
      m_cli.Output("", True)
    Else
      ' Commands were appended from the top level downward, so reversing the list puts the deepest
      ' command first for CommandExecute.
      m_cli.m_commandlist.Reverse()
      m_cli.CommandExecute(m_ParsedLine.Trim, m_cli.m_commandlist, m_args)
    End If


  End Sub
  Private Sub ShowHelp(ByVal parsedline As String)

    ' The root lists only its direct children and shows no syntax line.
    If Me Is m_cli.m_RootCommand Then
      m_cli.Output(m_helptext, True)
      m_cli.Output("Liste der möglichen Anweisungen:", True)
      m_cli.Output("", True)

      If m_subcommands.Count > 0 Then
        For Each cmd As CERPCommandLineInterpreterCommand In m_subcommands.Values
          m_cli.Output(cmd.Keyword.PadRight(20) + "  " + cmd.HelpText, True)
        Next
      End If
      m_cli.Output("", True)
    Else
      ' The loop pushes this node first and the root last. Popping the root leaves the path
      ' top-down: for root > user > add, the syntax line becomes "USER <params> ADD <params>".
      Dim commandpath As Stack(Of CERPCommandLineInterpreterCommand) = New Stack(Of CERPCommandLineInterpreterCommand)
      Dim currentroot As CERPCommandLineInterpreterCommand = Me
      Do
        commandpath.Push(currentroot)
        currentroot = currentroot.Parent
      Loop Until currentroot Is Nothing
      commandpath.Pop()

      Dim hasSubCommands As Boolean = False
      Dim hasParameter As Boolean = False
      Dim helptext_params As String = ""
      Dim helptext_syntax As String = ""
      Dim helptext_subcommands As String = ""

      If m_subcommands.Count > 0 Then
        hasSubCommands = True
        For Each cmd As CERPCommandLineInterpreterCommand In m_subcommands.Values
          helptext_subcommands += cmd.Keyword.PadRight(20) + "  " + cmd.HelpText + vbCrLf
        Next
      End If

      Do Until commandpath.Count = 0
        currentroot = commandpath.Pop()
        helptext_syntax += currentroot.Keyword.ToUpper + " "
        If currentroot.m_helptextparameters IsNot Nothing Then
          For Each param As String() In currentroot.m_helptextparameters
            hasParameter = True
            ' The parameter name is padded to 20 columns so the descriptions line up.
            helptext_params += param(0).PadRight(20) + param(1) + vbCrLf
            helptext_syntax += "<" + param(0).ToLower() + "> "
          Next
        End If
      Loop

      m_cli.Output(m_helptext, True)
      ' "[Untergeordnete Anweisungen]" is appended only when this node has children.
      m_cli.Output("Syntax:  " + helptext_syntax + If(hasSubCommands, "[Untergeordnete Anweisungen]", ""), True)
      m_cli.Output("", True)

      If hasParameter Then
        m_cli.Output("Parameter:", True)
        m_cli.Output("", True)
        m_cli.Output(helptext_params, True)
      End If

      If hasSubCommands Then
        m_cli.Output("Untergeordnete Anweisungen", True)
        m_cli.Output("", True)
        m_cli.Output(helptext_subcommands, True)
      End If


    End If

    m_cli.Output("", True)

  End Sub
End Class
