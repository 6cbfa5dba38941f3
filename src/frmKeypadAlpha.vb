' Provides an on-screen alphanumeric keyboard dialog that edits one text box, optionally masked as
' a password, shown under a prompt label. The key buttons' Click events all go to one handler.
' That handler recognises Backspace, Delete, Enter and Escape by reference, and otherwise looks up
' the button's numeric Tag in m_akkKeys. The resulting KeyboardKey's character for the current
' Shift and Caps state replaces the selection or is inserted at the caret. The shift and caps
' check boxes relabel the buttons through the same lookup, Enter or Escape set DialogResult to end
' the dialog, and callers read the text back through Value.
Partial Public Class frmKeypadAlpha
    Inherits System.Windows.Forms.Form

#Region "Constructors"

    ''' <summary>
    ''' The prompt and masking are applied after InitializeComponent, so they override whatever the
    ''' designer set on lblPrompt and txtText.
    ''' </summary>
    Public Sub New(ByVal strPrompt As String, ByVal blnIsPassword As Boolean)
        InitializeComponent()
        lblPrompt.Text = strPrompt
        txtText.UseSystemPasswordChar = blnIsPassword
    End Sub

#End Region

#Region "Properties"

    Public Property IsPassword() As Boolean
        Get
            Return txtText.UseSystemPasswordChar
        End Get
        Set(value As Boolean)
            txtText.UseSystemPasswordChar = value
        End Set
    End Property

    ''' <summary>
    ''' Reads and writes the text box directly, so the value is always what the user currently sees.
    ''' </summary>
    Public Property Value() As String
        Get
            Return txtText.Text
        End Get
        Set(value As String)
            txtText.Text = value
            ' Selecting everything means the first key press replaces the preset text, because the
            ' click handler removes a selection before inserting.
            txtText.SelectAll()
        End Set
    End Property

    Public Property Prompt() As String
        Get
            Return lblPrompt.Text
        End Get
        Set(value As String)
            lblPrompt.Text = value
            ' The form is shorter when there is no prompt to show; frmKeypadAlpha_Load applies the
            ' same two heights on first display.
            If String.IsNullOrEmpty(value) Then
                Me.Height = 326
            Else
                Me.Height = 355
            End If
        End Set
    End Property

#End Region

#Region "Methods"

    ''' <summary>
    ''' One handler serves every key button, and buttons are told apart by reference or by their
    ''' numeric Tag. Only the text box's own caret and selection are used as the edit position,
    ''' which is why each branch restores SelectionStart after rewriting Text.
    ''' </summary>
    Private Sub butKeypad_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles but1.Click, but2.Click, but3.Click, but4.Click, but5.Click, _
                                                                                  but6.Click, but7.Click, but8.Click, but9.Click, but10.Click, but11.Click, _
                                                                                  but12.Click, but13.Click, butDelete.Click, but15.Click, butTab.Click, _
                                                                                  but16.Click, but17.Click, but18.Click, but19.Click, but20.Click, but21.Click, _
                                                                                  but22.Click, but23.Click, but24.Click, but25.Click, but26.Click, but27.Click, _
                                                                                  butBackspace.Click, but30.Click, but31.Click, but32.Click, but33.Click, _
                                                                                  but34.Click, but35.Click, but36.Click, but37.Click, but38.Click, but39.Click, _
                                                                                  but40.Click, but41.Click, but42.Click, butEnter.Click, but44.Click, _
                                                                                  but45.Click, but46.Click, but47.Click, but48.Click, but49.Click, but50.Click, _
                                                                                  but51.Click, but52.Click, but53.Click, but54.Click, but57.Click, but58.Click, _
                                                                                  but59.Click, but60.Click, but61.Click, but62.Click, but63.Click, but64.Click, _
                                                                                  but65.Click, but66.Click, but68.Click, but69.Click, but70.Click, but71.Click, _
                                                                                  but72.Click, but73.Click, but74.Click, but75.Click, but76.Click, but77.Click, _
                                                                                  butEnter2.Click, but78.Click, but79.Click, but80.Click, but81.Click, but82.Click, _
                                                                                  but83.Click, but84.Click, but85.Click, but86.Click, but87.Click, but88.Click, _
                                                                                  but89.Click, but91.Click, but92.Click, butEscape.Click
        Dim butButton As Button = DirectCast(sender, Button)
        ' This is captured before any edit, because assigning txtText.Text resets the caret and
        ' selection.
        Dim intLastPos As Integer = txtText.SelectionStart

        'Turn the backcolour back to information mode first
        txtText.BackColor = Color.FromKnownColor(KnownColor.Window)

        ' At position 0 with no selection there is nothing to remove, and the press falls through
        ' to the key lookup below.
        If butButton Is butBackspace AndAlso (intLastPos > 0 OrElse txtText.SelectionLength > 0) Then
            'Backspace requested and not at beginning of text
            If txtText.SelectionLength > 0 Then
                'Backspace with selected text; delete text
                txtText.Text = txtText.Text.Remove(intLastPos, txtText.SelectionLength)
                ' Keeps the caret where the removed selection began, e.g. "abcd" with "bc"
                ' selected leaves "ad" with the caret at 1.
                txtText.SelectionStart = intLastPos
            Else

                'Normal backspace; delete the character before the carat
                If txtText.SelectionStart > 0 Then
                    ' With "abc" and the caret at 2, this removes "b", giving "ac" with the caret
                    ' at 1.
                    txtText.Text = txtText.Text.Remove(intLastPos - 1, 1)
                    txtText.SelectionStart = intLastPos - 1
                End If
            End If
        ElseIf butButton Is butDelete AndAlso Not chkLShift.Checked AndAlso intLastPos < txtText.Text.Length Then

            'Delete requested and not at end of text
            If txtText.SelectionLength > 0 Then
                'Delete with selected text; delete text
                txtText.Text = txtText.Text.Remove(intLastPos, txtText.SelectionLength)
                txtText.SelectionStart = intLastPos
            Else
                ' normal delete; deletes one char ahead of carat
                If txtText.SelectionStart < txtText.Text.Length Then
                    txtText.Text = txtText.Text.Remove(intLastPos, 1)
                    txtText.SelectionStart = intLastPos
                End If
            End If

        ElseIf butButton Is butEnter OrElse butButton Is butEnter2 Then
            ' Assigning DialogResult on a modally shown form closes it and returns this result to
            ' the caller.
            DialogResult = DialogResult.OK
        ElseIf butButton Is butEscape Then
            DialogResult = DialogResult.Cancel
        Else
            'Regular key press, determine what ascii value would
            '  have been captured, and output that to the textbox
            Dim kkKey As KeyboardKey = GetKey(CInt(butButton.Tag))
            If kkKey.blnOutputsChar Then
                Dim strChar As String = kkKey.GetChar(chkLShift.Checked, chkCaps.Checked)
                ' Typed text replaces a selection: "abcd" with "bc" selected and "X" pressed first
                ' becomes "ad", caret 1.
                If txtText.SelectionLength > 0 Then
                    txtText.Text = txtText.Text.Remove(intLastPos, txtText.SelectionLength)
                    txtText.SelectionStart = intLastPos
                    txtText.SelectionLength = 0
                End If

                ' The character is spliced in at the caret, continuing the example to "aXd" with
                ' the caret moved past it to 2.
                txtText.Text = txtText.Text.Substring(0, intLastPos) & _
                               strChar & _
                               txtText.Text.Substring(intLastPos)
                txtText.SelectionStart = intLastPos + strChar.Length
            End If

        End If

        ' Returns focus to the text box so the caret and selection stay visible and physical
        ' typing also lands there.
        txtText.Focus()

    End Sub

    Private Sub chkLShift_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkLShift.CheckedChanged
        ' Keeps both shift boxes in step. Setting Checked to the value it already has raises no
        ' further CheckedChanged, so the two handlers do not loop.
        chkRShift.Checked = chkLShift.Checked
        SetShiftMode(chkLShift.Checked, chkCaps.Checked)
        txtText.Focus()
    End Sub

    Private Sub chkRShift_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkRShift.CheckedChanged
        chkLShift.Checked = chkRShift.Checked
        SetShiftMode(chkRShift.Checked, chkCaps.Checked)
        txtText.Focus()
    End Sub

    Private Sub chkCaps_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkCaps.CheckedChanged
        SetShiftMode(chkLShift.Checked, chkCaps.Checked)
        txtText.Focus()
    End Sub

    ''' <summary>
    ''' Relabels the buttons placed directly on the form that have a numeric Tag matching a known
    ''' key, so the captions show what a press would insert. Special keys with no table entry keep
    ''' their designer text.
    ''' </summary>
    Private Sub SetShiftMode(ByVal blnShifted As Boolean, ByVal blnCapsLock As Boolean)
        Dim butButton As Button
        Dim kkKey As KeyboardKey
        For Each objControl As Object In Me.Controls
            If TypeOf objControl Is Button Then
                butButton = DirectCast(objControl, Button)
                If butButton.Tag IsNot Nothing AndAlso IsNumeric(butButton.Tag) Then
                    kkKey = GetKey(CInt(butButton.Tag))
                    If kkKey.intKeyID >= 0 Then
                        ' A single "&" in button text is taken as a mnemonic marker, so it is
                        ' doubled to display literally.
                        If kkKey.GetChar(blnShifted, blnCapsLock) = "&" Then
                            butButton.Text = "&&"
                        Else
                            butButton.Text = kkKey.GetChar(blnShifted, blnCapsLock)
                        End If
                    End If
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Linear search of the key table. When no entry matches, it returns a key with id -1 that
    ''' outputs no character, so callers can test intKeyID or blnOutputsChar instead of handling a
    ''' missing key.
    ''' </summary>
    Private Function GetKey(ByVal intKeyID As Integer) As KeyboardKey
        For Each kkKey As KeyboardKey In m_akkKeys
            If kkKey.intKeyID = intKeyID Then Return kkKey
        Next
        Return New KeyboardKey(-1, False, "")
    End Function

    Private Sub frmKeypadAlpha_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Height = If(String.IsNullOrEmpty(lblPrompt.Text), 326, 355)
    End Sub

    ''' <summary>
    ''' Lets Enter on a physical keyboard accept the dialog just like the on-screen Enter buttons.
    ''' Marking the event handled keeps the Enter character out of the text box.
    ''' </summary>
    Private Sub txtText_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtText.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            e.Handled = True
            DialogResult = Windows.Forms.DialogResult.OK
        End If
    End Sub

#End Region

#Region "Embedded Structures"

    ''' <summary>
    ''' One key's character for each of the four Shift and Caps combinations, plus its table id and
    ''' whether pressing it outputs text.
    ''' </summary>
    Private Structure KeyboardKey

        Public intKeyID As Integer
        Public blnOutputsChar As Boolean

        Public strNormal As String
        Public strShift As String
        Public strCaps As String
        Public strShiftCaps As String

        ''' <summary>
        ''' For keys unaffected by Shift or Caps: all four states produce the same string.
        ''' </summary>
        Public Sub New(ByVal intKeyID As Integer, ByVal blnOutputsChar As Boolean, ByVal strNormal As String)
            Me.intKeyID = intKeyID
            Me.blnOutputsChar = blnOutputsChar
            Me.strNormal = strNormal
            strShift = strNormal
            strCaps = strNormal
            strShiftCaps = strNormal
        End Sub

        ''' <summary>
        ''' Caps Lock is ignored here. Caps maps to the normal string and Shift plus Caps to the
        ''' shifted one, so a key built as ("1", "!") gives "1" under Caps alone.
        ''' </summary>
        Public Sub New(ByVal intKeyID As Integer, ByVal blnOutputsChar As Boolean, ByVal strNormal As String, ByVal strShift As String)
            Me.intKeyID = intKeyID
            Me.blnOutputsChar = blnOutputsChar
            Me.strNormal = strNormal
            Me.strShift = strShift
            strCaps = strNormal
            strShiftCaps = strShift
        End Sub

        ''' <summary>
        ''' For keys where Caps and Shift differ, such as letters, whose Shift plus Caps state can
        ''' be given separately.
        ''' </summary>
        Public Sub New(ByVal intKeyID As Integer, ByVal blnOutputsChar As Boolean, ByVal strNormal As String, ByVal strShift As String, ByVal strCaps As String, ByVal strShiftCaps As String)
            Me.intKeyID = intKeyID
            Me.blnOutputsChar = blnOutputsChar
            Me.strNormal = strNormal
            Me.strShift = strShift
            Me.strCaps = strCaps
            Me.strShiftCaps = strShiftCaps
        End Sub

        ''' <summary>
        ''' Chooses one of the four strings from the two flags, e.g. Shift with Caps on returns
        ''' strShiftCaps.
        ''' </summary>
        Public Function GetChar(ByVal blnShifted As Boolean, ByVal blnCapsLock As Boolean) As String
            If Not blnShifted AndAlso Not blnCapsLock Then Return strNormal
            If blnShifted AndAlso Not blnCapsLock Then Return strShift
            If Not blnShifted AndAlso blnCapsLock Then Return strCaps
            If blnShifted AndAlso blnCapsLock Then Return strShiftCaps
            Return Nothing
        End Function

    End Structure

#End Region

End Class
