' Stand-in for the FSUIPC client library, which no registry serves, and for the simulator behind it,
' which these machines lack: it is not a simulator. The simulator is a folder named by the environment
' setting FSUIPC_SIM. Its menu.txt holds the text menu shown there (the first line the prompt, each
' further line one option), and each key sent to the simulator is appended as a line to its keys.txt.

<Flags>
Public Enum SendModifierKeys
    None = 0
    Shift = 1
    Control = 2
End Enum

Public Class FSUIPCConnection
    Private Shared Opened As Boolean

    Friend Shared ReadOnly Property SimFolder As String
        Get
            Return Environment.GetEnvironmentVariable("FSUIPC_SIM")
        End Get
    End Property

    Public Shared ReadOnly Property IsOpen As Boolean
        Get
            Return Opened
        End Get
    End Property

    ''' <summary>
    ''' Opens the connection while the simulator's folder exists; else it stays closed and this throws.
    ''' </summary>
    Public Shared Sub Open()
        Opened = Directory.Exists(SimFolder)
        If Not Opened Then Throw New IOException("No simulator folder at FSUIPC_SIM: " & SimFolder)
    End Sub

    Public Shared Sub Close()
        Opened = False
    End Sub

    ''' <summary>
    ''' The stand-in has no offsets to exchange: menus are read and keys written when they are asked for.
    ''' </summary>
    Public Shared Sub Process()
    End Sub

    Public Shared Sub SendKeyToFS(key As Keys, sendFocusTo As Control)
        SendKeyToFS(key, SendModifierKeys.None, sendFocusTo)
    End Sub

    ''' <summary>
    ''' Appends the key with its modifiers, such as "Shift+Control+F12" or "D2", to keys.txt.
    ''' </summary>
    Public Shared Sub SendKeyToFS(key As Keys, modifiers As SendModifierKeys, sendFocusTo As Control)
        Dim line = If(modifiers = SendModifierKeys.None, "", modifiers.ToString().Replace(", ", "+") & "+") & key.ToString()
        File.AppendAllText(Path.Combine(SimFolder, "keys.txt"), line & Environment.NewLine)
    End Sub
End Class

Public Class TextMenu
    Private Prompt As String = ""
    Private Items As String() = {}

    ''' <summary>
    ''' Reads the menu now shown in the simulator; no menu.txt, or one without option lines, is no menu.
    ''' Throws, as a dropped connection does, once the simulator's folder is gone.
    ''' </summary>
    Public Sub RefreshData()
        If Not Directory.Exists(FSUIPCConnection.SimFolder) Then Throw New IOException("The simulator at FSUIPC_SIM has closed: " & FSUIPCConnection.SimFolder)
        Dim menuFile = Path.Combine(FSUIPCConnection.SimFolder, "menu.txt")
        Dim lines = If(File.Exists(menuFile), File.ReadAllLines(menuFile), {})
        Prompt = lines.FirstOrDefault()
        Items = lines.Skip(1).ToArray()
    End Sub

    Public ReadOnly Property IsMenu As Boolean
        Get
            Return Items.Length > 0
        End Get
    End Property

    Public ReadOnly Property MenuItemCount As Integer
        Get
            Return Items.Length
        End Get
    End Property

    Public ReadOnly Property MenuItems As String()
        Get
            Return Items
        End Get
    End Property

    Public ReadOnly Property MenuPromptText As String
        Get
            Return Prompt
        End Get
    End Property
End Class

''' <summary>
''' A value at an address in the simulator. The stand-in keeps none: Form1 makes one and reads nothing from it.
''' </summary>
Public Class Offset(Of T)
    Public Sub New(address As Integer)
    End Sub
End Class
