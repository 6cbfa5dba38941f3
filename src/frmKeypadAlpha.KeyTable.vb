' Builds an on-screen keyboard form from a fixed table of 93 key definitions, and provides a
' constructor that opens the form with a caller's prompt and starting text. The table is a field
' initializer, so Visual Basic fills it after the base Form constructor and before the constructor
' body. It therefore already exists when InitializeComponent runs. Entries carry one, two or four
' strings: each letter key lists lower, upper, upper, lower; each shifted symbol key has a pair;
' named keys and numeric-pad keys have one. The constructor builds the designer controls first,
' and only then writes the prompt into lblPrompt and the starting value into txtText, because
' those controls do not exist until InitializeComponent creates them.
Partial Public Class frmKeypadAlpha
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each entry's first argument runs from 0 to 92 in step with its array position, so
    ''' m_akkKeys(n) is the key numbered n; adding or removing an entry means renumbering every
    ''' entry after it to keep that match. The Boolean is True for keys that carry a printable
    ''' character, including the single-space entry at 71. It is False for named keys such as Esc,
    ''' the F keys, SHIFT, ctrl, alt, Caps and both Enter keys. Labels repeat (two SHIFT, ctrl and
    ''' alt entries, and "/", "*", "-", ".", digits on both the main rows and the pad), so only the
    ''' number tells two keys apart.
    ''' </summary>
    Private m_akkKeys() As KeyboardKey = {New KeyboardKey(0, False, "Esc"), _
                                          New KeyboardKey(1, False, "F1"), _
                                          New KeyboardKey(2, False, "F2"), _
                                          New KeyboardKey(3, False, "F3"), _
                                          New KeyboardKey(4, False, "F4"), _
                                          New KeyboardKey(5, False, "F5"), _
                                          New KeyboardKey(6, False, "F6"), _
                                          New KeyboardKey(7, False, "F7"), _
                                          New KeyboardKey(8, False, "F8"), _
                                          New KeyboardKey(9, False, "F9"), _
                                          New KeyboardKey(10, False, "F10"), _
                                          New KeyboardKey(11, False, "F11"), _
                                          New KeyboardKey(12, False, "F12"), _
                                          New KeyboardKey(13, False, "Prt Sc"), _
                                          New KeyboardKey(14, False, "Del"), _
                                          New KeyboardKey(15, True, "`", "~"), _
                                          New KeyboardKey(16, True, "1", "!"), _
                                          New KeyboardKey(17, True, "2", "@"), _
                                          New KeyboardKey(18, True, "3", "#"), _
                                          New KeyboardKey(19, True, "4", "$"), _
                                          New KeyboardKey(20, True, "5", "%"), _
                                          New KeyboardKey(21, True, "6", "^"), _
                                          New KeyboardKey(22, True, "7", "&"), _
                                          New KeyboardKey(23, True, "8", "*"), _
                                          New KeyboardKey(24, True, "9", "("), _
                                          New KeyboardKey(25, True, "0", ")"), _
                                          New KeyboardKey(26, True, "-", "_"), _
                                          New KeyboardKey(27, True, "=", "+"), _
                                          New KeyboardKey(28, False, "←"), _
                                          New KeyboardKey(29, False, "⇥"), _
                                          New KeyboardKey(30, True, "q", "Q", "Q", "q"), _
                                          New KeyboardKey(31, True, "w", "W", "W", "w"), _
                                          New KeyboardKey(32, True, "e", "E", "E", "e"), _
                                          New KeyboardKey(33, True, "r", "R", "R", "r"), _
                                          New KeyboardKey(34, True, "t", "T", "T", "t"), _
                                          New KeyboardKey(35, True, "y", "Y", "Y", "y"), _
                                          New KeyboardKey(36, True, "u", "U", "U", "u"), _
                                          New KeyboardKey(37, True, "i", "I", "I", "i"), _
                                          New KeyboardKey(38, True, "o", "O", "O", "o"), _
                                          New KeyboardKey(39, True, "p", "P", "P", "p"), _
                                          New KeyboardKey(40, True, "[", "{"), _
                                          New KeyboardKey(41, True, "]", "}"), _
                                          New KeyboardKey(42, True, "\", "|"), _
                                          New KeyboardKey(43, False, "Caps"), _
                                          New KeyboardKey(44, True, "a", "A", "A", "a"), _
                                          New KeyboardKey(45, True, "s", "S", "S", "s"), _
                                          New KeyboardKey(46, True, "d", "D", "D", "d"), _
                                          New KeyboardKey(47, True, "f", "F", "F", "f"), _
                                          New KeyboardKey(48, True, "g", "G", "G", "g"), _
                                          New KeyboardKey(49, True, "h", "H", "H", "h"), _
                                          New KeyboardKey(50, True, "j", "J", "J", "j"), _
                                          New KeyboardKey(51, True, "k", "K", "K", "k"), _
                                          New KeyboardKey(52, True, "l", "L", "L", "l"), _
                                          New KeyboardKey(53, True, ";", ":"), _
                                          New KeyboardKey(54, True, "'", """"), _
                                          New KeyboardKey(55, False, "↩ Enter"), _
                                          New KeyboardKey(56, False, "SHIFT"), _
                                          New KeyboardKey(57, True, "z", "Z", "Z", "z"), _
                                          New KeyboardKey(58, True, "x", "X", "X", "x"), _
                                          New KeyboardKey(59, True, "c", "C", "C", "c"), _
                                          New KeyboardKey(60, True, "v", "V", "V", "v"), _
                                          New KeyboardKey(61, True, "b", "B", "B", "b"), _
                                          New KeyboardKey(62, True, "n", "N", "N", "n"), _
                                          New KeyboardKey(63, True, "m", "M", "M", "m"), _
                                          New KeyboardKey(64, True, ",", "<"), _
                                          New KeyboardKey(65, True, ".", ">"), _
                                          New KeyboardKey(66, True, "/", "?"), _
                                          New KeyboardKey(67, False, "SHIFT"), _
                                          New KeyboardKey(68, False, "ctrl"), _
                                          New KeyboardKey(69, False, ""), _
                                          New KeyboardKey(70, False, "alt"), _
                                          New KeyboardKey(71, True, " "), _
                                          New KeyboardKey(72, False, "alt"), _
                                          New KeyboardKey(73, False, ""), _
                                          New KeyboardKey(74, False, ""), _
                                          New KeyboardKey(75, False, "ctrl"), _
                                          New KeyboardKey(76, False, "Num Lock"), _
                                          New KeyboardKey(77, True, "/"), _
                                          New KeyboardKey(78, True, "*"), _
                                          New KeyboardKey(79, True, "-"), _
                                          New KeyboardKey(80, True, "7"), _
                                          New KeyboardKey(81, True, "8"), _
                                          New KeyboardKey(82, True, "9"), _
                                          New KeyboardKey(83, True, "+"), _
                                          New KeyboardKey(84, True, "4"), _
                                          New KeyboardKey(85, True, "5"), _
                                          New KeyboardKey(86, True, "6"), _
                                          New KeyboardKey(87, True, "1"), _
                                          New KeyboardKey(88, True, "2"), _
                                          New KeyboardKey(89, True, "3"), _
                                          New KeyboardKey(90, False, "ENT"), _
                                          New KeyboardKey(91, True, "0"), _
                                          New KeyboardKey(92, True, ".")}

    ''' <summary>
    ''' Will create paramaterized new instance of form. 
    ''' </summary>
    ''' <param name="strPrompt">Sets text of lblPrompt</param>
    ''' <param name="strValue">Sets value of txtText</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal strPrompt As String, ByVal strValue As String)

        ' This call is required by the designer.
        InitializeComponent()

        ' This must come after InitializeComponent, because lblPrompt is only created there, and
        ' referencing it before that call would fail with a NullReferenceException. The prompt is
        ' shown exactly as passed, with no trimming or length check.
        Me.lblPrompt.Text = strPrompt
        ' Pre-fills the text box with strValue so the user edits an existing value instead of
        ' starting from nothing. The value is placed as given, and no key from m_akkKeys is
        ' applied to it at this point.
        Me.txtText.Text = strValue

    End Sub

End Class
