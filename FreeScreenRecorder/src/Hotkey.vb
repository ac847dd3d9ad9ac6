''' <summary>
''' Hotkeys such as "Ctrl+Shift+F9". There is no system-wide hotkey service under Mono, so the
''' manager watches the key messages of the program's own windows.
''' </summary>
Public Class Hotkey
    ''' <summary>
    ''' One shared instance, so every caller registers into the same table and the same message
    ''' filter.
    ''' </summary>
    Public Shared ReadOnly hotkeyManager As New HotkeyManager

    ''' <summary>Reads "Ctrl+Shift+F9" into Keys; Keys.None when the text names no key.</summary>
    Public Shared Function Parse(ByVal text As String) As Keys
        ' Each "+" part adds a modifier flag or a Keys member. "Ctrl+Shift+F9" gives Control Or
        ' Shift Or F9. A Nothing text becomes "", which splits into one empty part, so it returns
        ' None.
        Dim result As Keys = Keys.None
        For Each part As String In If(text, "").Split("+"c)
            Select Case part.Trim()
                Case "Ctrl" : result = result Or Keys.Control
                Case "Shift" : result = result Or Keys.Shift
                Case "Alt" : result = result Or Keys.Alt
                ' An empty part, as in "" or "Ctrl++X", makes the whole text invalid.
                Case "" : Return Keys.None
                Case Else
                    Dim key As Keys
                    If Not [Enum].TryParse(part.Trim(), key) Then Return Keys.None
                    result = result Or key
            End Select
        Next
        ' A text with only modifiers, such as "Ctrl+Shift", has no key code and counts as no
        ' hotkey.
        Return If((result And Keys.KeyCode) = Keys.None, Keys.None, result)
    End Function

    ''' <summary>
    ''' Builds the text in a fixed order: Ctrl, Shift, Alt, then the key. This order is the form
    ''' that listboxItem compares.
    ''' </summary>
    Public Shared Function ToText(ByVal control As Boolean, ByVal shift As Boolean, ByVal alt As Boolean, ByVal key As String) As String
        Dim parts As New List(Of String)
        If control Then parts.Add("Ctrl")
        If shift Then parts.Add("Shift")
        If alt Then parts.Add("Alt")
        If key <> "" Then parts.Add(key)
        Return String.Join("+", parts)
    End Function
End Class

Public Class HotkeyManager
    Implements IMessageFilter

    Private Const WM_KEYDOWN As Integer = &H100, WM_SYSKEYDOWN As Integer = &H104

    Public Event HotkeyPressed(ByVal id As UInteger)

    ''' <summary>
    ''' Maps id to key combination. Ids start at 1, so Register can use 0 to mean "not registered".
    ''' </summary>
    Private ReadOnly registered As New Dictionary(Of UInteger, Keys)
    Private nextId As UInteger = 1

    ''' <summary>Registers a hotkey text; returns its id, or 0 when the text names no key.</summary>
    Public Function Register(ByVal hotkeyText As String) As UInteger
        Dim keys As Keys = Hotkey.Parse(hotkeyText)
        If keys = Keys.None Then Return 0
        ' The filter is added only when the table goes from empty to one entry, so registering
        ' after UnregisterAll adds it again.
        If registered.Count = 0 Then Application.AddMessageFilter(Me)
        Dim id As UInteger = nextId
        ' Ids keep rising and are not reused after UnregisterAll. The same keys may be registered
        ' twice, and then only the first match found raises the event.
        nextId += 1UI
        registered(id) = keys
        Return id
    End Function

    Public Sub UnregisterAll()
        registered.Clear()
        Application.RemoveMessageFilter(Me)
    End Sub

    Public Function PreFilterMessage(ByRef m As Message) As Boolean Implements IMessageFilter.PreFilterMessage
        If m.Msg <> WM_KEYDOWN AndAlso m.Msg <> WM_SYSKEYDOWN Then Return False
        ' Joins the pressed key code with the modifiers held right now. F9 pressed with Ctrl and
        ' Shift down equals Parse("Ctrl+Shift+F9").
        Dim pressed As Keys = (CType(CInt(m.WParam), Keys) And Keys.KeyCode) Or Control.ModifierKeys
        For Each pair In registered
            If pair.Value = pressed Then
                RaiseEvent HotkeyPressed(pair.Key)
                ' Returning True swallows the key, so the focused control never receives it.
                Return True
            End If
        Next
        Return False
    End Function
End Class

''' <summary>A hotkey in the options' list: its caption and the keys that make it.</summary>
Public Class listboxItem
    Public ReadOnly Property hotkeyType As Var.hotkeyType
    Public ReadOnly Property caption As String
    Public Property Control As Boolean
    Public Property Shift As Boolean
    Public Property Alt As Boolean
    Public Property Key As String = ""
    Private ReadOnly original As String

    Public Sub New(ByVal type As Var.hotkeyType, ByVal caption As String, ByVal hotkeyText As String)
        _hotkeyType = type
        _caption = caption
        Dim keys As Keys = Hotkey.Parse(hotkeyText)
        Control = (keys And Keys.Control) = Keys.Control
        Shift = (keys And Keys.Shift) = Keys.Shift
        Alt = (keys And Keys.Alt) = Keys.Alt
        If (keys And Keys.KeyCode) <> Keys.None Then Key = (keys And Keys.KeyCode).ToString()
        ' Taken from the rebuilt text, not from the input, so reordered text such as
        ' "Shift+Ctrl+F9" becomes "Ctrl+Shift+F9" and does not count as a change.
        original = hotkeyString
    End Sub

    Public ReadOnly Property hotkeyString As String
        Get
            Return Hotkey.ToText(Control, Shift, Alt, Key)
        End Get
    End Property

    Public ReadOnly Property hotkeyChanged As Boolean
        Get
            Return hotkeyString <> original
        End Get
    End Property

    Public Overrides Function ToString() As String
        Return String.Format("{0}: {1}", caption, hotkeyString)
    End Function
End Class
