Imports System.Reflection

''' <summary>
''' Exercises picking slip lookup. It covers the alphabetic keypad on its own, the slip number
''' form's check for empty input, and the full path from the menu through slip entry, keypad, review
''' and print. It also checks the message for an unknown slip. The constructor stores slip P7, with
''' orders 301 and 302, before every test. The review grid and the text Spool holds under the
''' PickSlip printer are checked against those rows.
''' </summary>
Public Class PickingSlipTests

    ''' <summary>
    ''' Slip P7 takes John Smith's orders 301 and 302; soap has no barcode.
    ''' </summary>
    Public Sub New()
        Db.Reset()
        Spool.Reset()
        g_AppSettings.PickslipPrinter = "PickSlip"
        Db.Inmate(1, "A100", "Smith", "John", "A")
        Db.Item("MILK", "Milk", "Dairy", "111")
        Db.Item("SOAP", "Soap", "Toiletries", Nothing)
        Db.Item("TEA", "Tea", "Drinks", Nothing)
        Dim slip As Guid = Db.Slip("P7", Date.Now, False)
        ' The quantities come to 2 milk + 1 soap + 3 tea = 6 items across the slip.
        Db.Receipt(301, 1, Date.Now, Nothing, slip, "MILK", 2, 1.5D, "SOAP", 1, 2D)
        Db.Receipt(302, 1, Date.Now, Nothing, slip, "TEA", 3, 1D)
    End Sub

    ''' <summary>
    ''' Clicks keypad buttons by control name, in the order given; First throws if a name is
    ''' missing.
    ''' </summary>
    Private Shared Sub Press(ByVal keypad As frmKeypadAlpha, ByVal ParamArray keys() As String)
        For Each key As String In keys
            keypad.Controls.OfType(Of Button)().First(Function(b) b.Name = key).PerformClick()
        Next
    End Sub

    <Fact>
    Public Sub KeypadTypesAtTheCaretInTheCaseThatShiftAndCapsShow()
        Ui.Run(Sub()
                   Using keypad As New frmKeypadAlpha("Enter Picking Slip No:")
                       keypad.Show()
                       Dim text As TextBox = Ui.Control(Of TextBox)(keypad, "txtText")
                       ' A value set selects all, and backspace removes the selection.
                       keypad.Value = "zz"
                       Press(keypad, "butBackspace")
                       Assert.Equal("", keypad.Value)
                       keypad.Value = "ad"
                       ' Puts the caret between a and d with nothing selected, so the next key
                       ' inserts there.
                       text.Select(1, 0)
                       Press(keypad, "but58")
                       ' but58 types x, and the caret moves past it.
                       Assert.Equal("axd", keypad.Value)
                       keypad.chkLShift.Checked = True
                       ' Shift relabels both letters and the digit key.
                       Assert.Equal("X", keypad.but58.Text)
                       Assert.Equal("!", keypad.but16.Text)
                       ' Types X then !, giving axX!d with the caret still before d.
                       Press(keypad, "but58", "but16")
                       keypad.chkLShift.Checked = False
                       keypad.chkCaps.Checked = True
                       ' Caps uppercases letters only; but16 still types 1 below.
                       Assert.Equal("Q", keypad.but30.Text)
                       Press(keypad, "but30", "but16")
                       Assert.Equal("axX!Q1d", keypad.Value)
                       ' Backspace removes the 1 before the caret, and Delete removes the d after
                       ' it.
                       Press(keypad, "butBackspace", "butDelete")
                       Assert.Equal("axX!Q", keypad.Value)
                       Press(keypad, "butEnter")
                       ' Enter sets OK, and Escape then sets Cancel.
                       Assert.Equal(DialogResult.OK, keypad.DialogResult)
                       Press(keypad, "butEscape")
                       Assert.Equal(DialogResult.Cancel, keypad.DialogResult)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub AnEmptySlipNumberGetsAMessageAndNoOK()
        Ui.Run(Sub()
                   Using form As New frmSelectPickingSlip
                       form.Show()
                       ' Spaces alone count as an empty slip number.
                       form.txtPickingSlipNo.Text = "   "
                       Dim message As String = Nothing
                       Ui.WithDialogs(Sub() form.btnOK.PerformClick(), Sub(f) message = DirectCast(f, frmMsbBox).lblMessage.Text)
                       Assert.Equal("Please enter picking slip no!", message)
                       ' A result of None means the form does not close.
                       Assert.Equal(DialogResult.None, form.DialogResult)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub ASlipTypedOnTheKeypadIsReviewedAndPrinted()
        Dim prisoner As String = Nothing, block As String = Nothing, orders As String = Nothing
        Dim items As New List(Of String)
        Ui.Run(Sub()
                   Using menu As New frmMenu
                       menu.Show()
                       Dim onDialog As Action(Of Form) =
                           Sub(f)
                               If TypeOf f Is frmSelectPickingSlip Then
                                   ' A text box has no PerformClick, so its protected OnClick is
                                   ' invoked through reflection; the tap is what opens the keypad.
                                   Dim click As MethodInfo = GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic)
                                   click.Invoke(DirectCast(f, frmSelectPickingSlip).txtPickingSlipNo, {EventArgs.Empty})
                                   DirectCast(f, frmSelectPickingSlip).btnOK.PerformClick()
                               ElseIf TypeOf f Is frmKeypadAlpha Then
                                   Dim keypad = DirectCast(f, frmKeypadAlpha)
                                   keypad.chkCaps.Checked = True
                                   ' With caps on, these two keys must spell P7, since the review
                                   ' that follows shows that slip.
                                   Press(keypad, "but39", "but22", "butEnter")
                               Else
                                   ' The review is a frmPrintPickSlip control hosted inside the
                                   ' dialog, not the dialog itself.
                                   Dim review = f.Controls.OfType(Of frmPrintPickSlip)().Single()
                                   prisoner = review.lblPrisonerName.Text
                                   block = review.lblBlock.Text
                                   orders = review.rtbOrderNo.Text
                                   For i As Integer = 0 To review.gridDetail.Rows.Count - 1
                                       items.Add(review.gridDetail.Rows(i).Cells("Description").Value & " " & review.gridDetail.Rows(i).Cells("Item Barcode").Value)
                                   Next
                                   review.btnPrint.PerformClick()
                                   ' Prints the slip, then Back closes the review.
                                   review.btnBack.PerformClick()
                               End If
                           End Sub
                       Dim shown = Ui.WithDialogs(Sub() menu.btnPickingSlip.PerformClick(), onDialog, leaveOpen:=True)
                       ' The dialog titles are listed in the order the dialogs open.
                       Assert.Equal({"Selecting Picking Slip", "Keyboard", "Review Pick Slip"}, shown)
                   End Using
               End Sub)
        Assert.Equal("Smith, John", prisoner)
        Assert.Equal("A", block)
        ' Order numbers are joined with a comma and a space.
        Assert.Equal("301, 302", orders)
        ' Items without a barcode get numbered temporary codes in row order: soap gets Temp0001
        ' and tea Temp0002, while milk keeps its barcode 111.
        Assert.Equal({"Milk 111", "Soap Temp0001", "Tea Temp0002"}, items)
        Dim printed As String = Spool.Printed("PickSlip")
        Assert.Contains("Parameter Name = Smith, John", printed)
        Assert.Contains("Parameter Block = A", printed)
        Assert.Contains("Parameter OrdersNo = 301, 302", printed)
        ' The TotalItem of 6 is the quantities 2 + 1 + 3.
        Assert.Contains("Parameter TotalItem = 6", printed)
        ' Tea is the third line reviewed; it carries ID 3 and its quantity of 3.
        Assert.Contains("Row: ProductName=Tea; Qty=3; ID=3", printed)
    End Sub

    <Fact>
    Public Sub AnUnknownSlipGetsAMessage()
        Ui.Run(Sub()
                   Using menu As New frmMenu
                       menu.Show()
                       Dim message As String = Nothing
                       Ui.WithDialogs(Sub() menu.btnPickingSlip.PerformClick(),
                                      Sub(f)
                                          If TypeOf f Is frmSelectPickingSlip Then
                                              ' No slip P8 is stored in the setup.
                                              DirectCast(f, frmSelectPickingSlip).txtPickingSlipNo.Text = "P8"
                                              DirectCast(f, frmSelectPickingSlip).btnOK.PerformClick()
                                          Else
                                              message = DirectCast(f, frmMsbBox).lblMessage.Text
                                          End If
                                      End Sub)
                       Assert.Equal("Picking slip P8 is not found!", message)
                   End Using
               End Sub)
    End Sub

End Class
