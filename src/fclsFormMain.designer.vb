Partial Class fclsFormMain
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Friend WithEvents hsbAccel As System.Windows.Forms.HScrollBar
    Friend WithEvents hsbCurrentPeak As System.Windows.Forms.HScrollBar
    Friend WithEvents hsbSpdRet As System.Windows.Forms.HScrollBar
    Friend WithEvents hsbSpdExt As System.Windows.Forms.HScrollBar
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents gpbValveSpec As System.Windows.Forms.GroupBox
    Friend WithEvents txtLead As System.Windows.Forms.TextBox
    Friend WithEvents txtStroke As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tpgHoming As System.Windows.Forms.TabPage
    Friend WithEvents gpbHomeOffset As System.Windows.Forms.GroupBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents chkResZero As System.Windows.Forms.CheckBox
    Friend WithEvents lblOffsetHome As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents hsbOffsetHome As System.Windows.Forms.HScrollBar
    Friend WithEvents gpbHomeDir As System.Windows.Forms.GroupBox
    Friend WithEvents optHomeExt As System.Windows.Forms.RadioButton
    Friend WithEvents optHomeRet As System.Windows.Forms.RadioButton
    Friend WithEvents gpbLVDTSU As System.Windows.Forms.GroupBox
    Friend WithEvents gpbSetReadPos As System.Windows.Forms.GroupBox
    Friend WithEvents btnSendPosExt As System.Windows.Forms.Button
    Friend WithEvents btnReadPosExt As System.Windows.Forms.Button
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents lblPositionExt As System.Windows.Forms.Label
    Friend WithEvents hsbPositionExt As System.Windows.Forms.HScrollBar
    Friend WithEvents btnSendPosRet As System.Windows.Forms.Button
    Friend WithEvents btnReadPosRet As System.Windows.Forms.Button
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents lblPositionRet As System.Windows.Forms.Label
    Friend WithEvents hsbPositionRet As System.Windows.Forms.HScrollBar
    Friend WithEvents btnReadLVDTExt As System.Windows.Forms.Button
    Friend WithEvents btnReadLVDTRet As System.Windows.Forms.Button
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents gpbHomeMode As System.Windows.Forms.GroupBox
    Friend WithEvents optUseLVDT As System.Windows.Forms.RadioButton
    Friend WithEvents optHomeLVDT As System.Windows.Forms.RadioButton
    Friend WithEvents optHomeStallLimit As System.Windows.Forms.RadioButton
    Friend WithEvents optHomeStall As System.Windows.Forms.RadioButton
    Friend WithEvents optHomeLimit As System.Windows.Forms.RadioButton
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents lblSpdHome As System.Windows.Forms.Label
    Friend WithEvents lblCurrentHome As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents hsbSpdHome As System.Windows.Forms.HScrollBar
    Friend WithEvents hsbCurrentHome As System.Windows.Forms.HScrollBar
    Friend WithEvents tpgCommand As System.Windows.Forms.TabPage
    Friend WithEvents gpbEmgPosition As System.Windows.Forms.GroupBox
    Friend WithEvents lblPositionEmg As System.Windows.Forms.Label
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents hsbPositionEmg As System.Windows.Forms.HScrollBar
    Friend WithEvents gpbCommandLoss As System.Windows.Forms.GroupBox
    Friend WithEvents optFailDisengage As System.Windows.Forms.RadioButton
    Friend WithEvents optFailHold As System.Windows.Forms.RadioButton
    Friend WithEvents optFailRet As System.Windows.Forms.RadioButton
    Friend WithEvents optFailExt As System.Windows.Forms.RadioButton
    Friend WithEvents lblSpdMoveLOR As System.Windows.Forms.Label
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents hsbSpdMoveLOR As System.Windows.Forms.HScrollBar
    Friend WithEvents gpbValveSeat As System.Windows.Forms.GroupBox
    Friend WithEvents lblCurrentSeat As System.Windows.Forms.Label
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents hsbCurrentSeat As System.Windows.Forms.HScrollBar
#End Region

End Class
