' Event handlers for the main form's input controls. Clicks on options and edits to the lead and
' stroke boxes call ChangeIndicator, then mark the chosen control yellow and turn its sibling
' options silver. The two follow-mode options also reset the cutoff and position scroll bars and
' switch the labels between volts and mA. The key filters pass only keys that KeyOK accepts, and
' the ID box also takes A to F. Leaving the stroke box runs ScaleAll, which normalizes the stroke,
' calls ScaleFactor, refreshes three position bars, and then calls ResetColor.
Option Compare Text
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class fclsFormMain
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Marks retract as the failure choice and turns the three other failure options silver. The
    ''' colours are set by hand, so the radio state alone does not keep them in step.
    ''' </summary>
    Private Sub optFailRet_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optFailRet.Click
        Call ChangeIndicator()
        optFailRet.BackColor = System.Drawing.Color.Yellow
        optFailExt.BackColor = System.Drawing.Color.Silver
        optFailHold.BackColor = System.Drawing.Color.Silver
        optFailDisengage.BackColor = System.Drawing.Color.Silver
    End Sub

    Private Sub optFollow10v_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optFollow10v.Click
        Call ChangeIndicator()
        optFollow10v.BackColor = System.Drawing.Color.Yellow
        optFollow420.BackColor = System.Drawing.Color.Silver
        ' Each cutoff bar is first moved to another value, so the final assignment is always a
        ' real change of Value and raises the bar's change events even if the bar already held 0
        ' or 4096. Every value must lie within the bar's Minimum to Maximum range, or the
        ' assignment throws.
        hsbCutoffLT.Value = 10
        hsbCutoffUT.Value = 4095
        hsbCutoffLT.Value = 0
        hsbCutoffUT.Value = 4096
        ' Minimum is lowered before Value is set. Coming from mA mode the minimum is 818, so
        ' assigning 0 first would be out of range and throw.
        With hsbPositionSer
            .Minimum = 0
            .Value = 0
        End With
        With hsbPositionEmg
            .Minimum = 0
            .Value = 0
        End With
        ' Models 8v and 15v get 0 to +10 V labels, and every other model gets -10 to +10 V. Under
        ' Option Compare Text, "8V" also matches.
        If gstrModel = "8v" Or gstrModel = "15v" Then
            opt4maRet.Text = " 0v extend/+10v retract"
            opt4maExt.Text = " 0v retract/+10v extend"
        Else
            opt4maRet.Text = " -10v extend/+10v retract"
            opt4maExt.Text = " -10v retract/+10v extend"
        End If
        lblIdCutoffLT.Text = "Lower travel cutoff (volts)"
        lblIdCutoffUT.Text = "Upper travel cutoff (volts)"
        Label4.Text = "Command position --- (volts) :"
    End Sub

    Private Sub optFollow420_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optFollow420.Click
        Call ChangeIndicator()
        optFollow420.BackColor = System.Drawing.Color.Yellow
        optFollow10v.BackColor = System.Drawing.Color.Silver
        hsbCutoffLT.Value = 1
        hsbCutoffUT.Value = 4095
        hsbCutoffLT.Value = 0
        hsbCutoffUT.Value = 4096
        ' Here Minimum is raised before Value is set. A bar already at 818 or above stays in
        ' range, and the Value line then puts each bar exactly on its floor.
        With hsbPositionSer
            .Minimum = 818
            .Value = 818
        End With
        With hsbPositionEmg
            .Minimum = 819
            .Value = 819
        End With
        opt4maRet.Text = " 4 mA retract/20 mA extend"
        opt4maExt.Text = " 4 mA extend/20 mA retract"
        lblIdCutoffLT.Text = "Lower travel cutoff (mA)"
        lblIdCutoffUT.Text = "Upper travel cutoff (mA)"
        Label4.Text = "Command position ------ (mA) :"
    End Sub

    Private Sub optHomeExt_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optHomeExt.Click
        Call ChangeIndicator()
        optHomeRet.BackColor = System.Drawing.Color.Silver
        optHomeExt.BackColor = System.Drawing.Color.Yellow
    End Sub

    ''' <summary>
    ''' Re-enables chkResZero after LVDT homing locked it. The check stays ticked and its colour
    ''' stays silver until something else changes them.
    ''' </summary>
    Private Sub optHomeLimit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optHomeLimit.Click
        Call ChangeIndicator()
        optHomeLimit.BackColor = System.Drawing.Color.Yellow
        optHomeStall.BackColor = System.Drawing.Color.Silver
        optHomeStallLimit.BackColor = System.Drawing.Color.Silver
        optHomeLVDT.BackColor = System.Drawing.Color.Silver
        optUseLVDT.BackColor = System.Drawing.Color.Silver
        chkResZero.Enabled = True
    End Sub

    Private Sub optHomeLVDT_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optHomeLVDT.Click
        Call ChangeIndicator()
        optHomeLVDT.BackColor = System.Drawing.Color.Yellow
        optHomeStall.BackColor = System.Drawing.Color.Silver
        optHomeStallLimit.BackColor = System.Drawing.Color.Silver
        optHomeLimit.BackColor = System.Drawing.Color.Silver
        optUseLVDT.BackColor = System.Drawing.Color.Silver
        ' LVDT homing forces the reset-zero box on and locks it. Only the stall, limit and
        ' stall-limit homing handlers unlock it.
        With chkResZero
            .Checked = True
            .Enabled = False
            .BackColor = System.Drawing.Color.Silver
        End With
    End Sub

    Private Sub optHomeRet_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optHomeRet.Click
        Call ChangeIndicator()
        optHomeExt.BackColor = System.Drawing.Color.Silver
        optHomeRet.BackColor = System.Drawing.Color.Yellow
    End Sub

    Private Sub optHomeStall_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optHomeStall.Click
        Call ChangeIndicator()
        optHomeStall.BackColor = System.Drawing.Color.Yellow
        optHomeLimit.BackColor = System.Drawing.Color.Silver
        optHomeStallLimit.BackColor = System.Drawing.Color.Silver
        optHomeLVDT.BackColor = System.Drawing.Color.Silver
        optUseLVDT.BackColor = System.Drawing.Color.Silver
        chkResZero.Enabled = True
    End Sub

    Private Sub optHomeStallLimit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optHomeStallLimit.Click
        Call ChangeIndicator()
        optHomeStallLimit.BackColor = System.Drawing.Color.Yellow
        optHomeLimit.BackColor = System.Drawing.Color.Silver
        optHomeStall.BackColor = System.Drawing.Color.Silver
        optHomeLVDT.BackColor = System.Drawing.Color.Silver
        optUseLVDT.BackColor = System.Drawing.Color.Silver
        chkResZero.Enabled = True
    End Sub

    Private Sub txtComments_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtComments.TextChanged
        ' A comment edit only marks the data as unsaved. Unlike the other text boxes, it does not
        ' call ChangeIndicator.
        gblnSaved = False
    End Sub

    Private Sub txtIDNumber_GotFocus(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtIDNumber.GotFocus
        ' Keeps the text as it was on entry in the shared gstrTemp. Nothing in these handlers
        ' clears the yellow.
        gstrTemp = txtIDNumber.Text
        txtIDNumber.BackColor = System.Drawing.Color.Yellow
    End Sub

    Private Sub txtIDNumber_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtIDNumber.KeyPress
        ' The key is upper-cased only for the test, so a to f pass as hex digits. Because Handled
        ' stays False, the typed letter itself keeps its own case in the box.
        Dim KeyAscii As Integer = Asc(eventArgs.KeyChar.ToString.ToUpper)
        If Not KeyOK(KeyAscii) Then
            'Accept A - F (hex allowed)
            If KeyAscii >= Asc("A") And KeyAscii <= Asc("F") Then
                ' Leaving with Handled still False lets the hex letter through.
                Exit Sub
            Else
                ' Handled = True drops the key before it reaches the box.
                eventArgs.Handled = True
                Beep()
            End If
        End If
    End Sub

    Private Sub txtLead_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLead.TextChanged
        Call ChangeIndicator()
        txtLead.BackColor = System.Drawing.Color.Yellow
    End Sub

    Private Sub txtLead_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtLead.KeyPress
        ' No upper-casing is done here, so only keys that KeyOK accepts reach the lead box.
        Dim KeyAscii As Integer = Asc(eventArgs.KeyChar)
        If Not KeyOK(KeyAscii) Then eventArgs.Handled = True
    End Sub

    Private Sub txtStroke_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtStroke.TextChanged
        Call ChangeIndicator()
        txtStroke.BackColor = System.Drawing.Color.Yellow
    End Sub

    Private Sub txtStroke_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtStroke.KeyPress
        Dim KeyAscii As Integer = Asc(eventArgs.KeyChar)
        If Not KeyOK(KeyAscii) Then eventArgs.Handled = True
    End Sub

    Private Sub txtLead_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtLead.Leave
    End Sub
    ''' <summary>
    ''' Normalizes the stroke text and rescales the dependent controls. Other code can call it,
    ''' since it is Public.
    ''' </summary>
    Public Sub ScaleAll()
        Dim i As Byte
        Dim strStroke As String = ""
        Dim sngStroke As Single
        ' Val returns 0 for empty or non-numeric strStroke, and it stops at the first character it
        ' cannot read. An empty stroke therefore shows as 00.000.
        FormatNumber(txtStroke.Text, strStroke)
        sngStroke = CSng(Val(strStroke))
        ' With the 00.000 pattern, a strStroke of 2.5 shows as 02.500, and 123.4567 shows as
        ' 123.457. When this changes the text, it raises txtStroke_TextChanged, which calls
        ' ChangeIndicator and turns the box yellow.
        txtStroke.Text = sngStroke.ToString("00.000")
        ' ScaleFactor runs after the stroke is normalized and before the three bars are refreshed.
        Call ScaleFactor()
        ' Calls AllPositionHsb with 1, 2 and 3. The Byte counter is enough for this range.
        For i = 1 To 3
            Call AllPositionHsb(i)
        Next
        ' gblnReset is False only while ResetColor runs. Afterwards it is always True, whatever it
        ' held before.
        gblnReset = False
        Call ResetColor()
        gblnReset = True
    End Sub
    Private Sub txtStroke_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtStroke.Leave
        ' Rescales on every exit from the stroke box, even if the text did not change.
        Call ScaleAll()
    End Sub
End Class
