' Shows a configurable message dialog. The caller fills the public Msg fields, and the Shown
' handler turns them into visible buttons, a caption and icon chosen by message type, the message
' text and a collapsible details pane. Each button handler stores a DialogResult in dlgResult and
' closes the form, and FormClosed copies it into the form's DialogResult for the caller to read.
' With MsgAutoClose the answer buttons are hidden and the timer closes the form with OK once the
' MsgTimer interval has elapsed. bYesNo is set while the buttons are chosen, and it makes the Ok
' and Ignore buttons act as Yes and No in both their text and their result.
Imports SBSTools.MsgType

Public Class dg2k004_Msg


    ''' <summary>
    ''' These public fields are read only while Shown is handled, so they must be set before the
    ''' form is shown; later changes have no effect on the view.
    ''' </summary>
    Public Msg As String = ""
    Public MsgDetails As String = ""
    Public MsgLocation As String = ""
    Public MsgBtn As MessageBoxButtons = MessageBoxButtons.OK
    Public MsgBtnDef As MessageBoxDefaultButton = MessageBoxDefaultButton.Button1
    Public MsgTyp As SBSTools.MsgType = SBSTools.MsgType.INFO
    Public MsgSql As String = ""
    Public MsgAutoClose As Boolean = False

    ''' <summary>
    ''' bShowDetails starts False, so the details pane is hidden at first; only Btn_Details toggles
    ''' it.
    ''' </summary>
    Private bYesNo As Boolean = False
    Private bShowDetails As Boolean = False
    Private dlgResult As DialogResult = DialogResult.None
    ''' <summary>
    ''' Pixel sizes: without details the form is MsgHeight tall (150), with details MsgHeight +
    ''' DetailsHeight (150 + 200 = 350).
    ''' </summary>
    Private MsgHeight As Integer = 150
    Private MsgWidth As Integer = 300
    Private DetailsHeight As Integer = 200
    Private Applkz As String = "DG2K004"
    ''' <summary>
    ''' Milliseconds, copied into Timer1.Interval during Shown; changing MsgTimer afterwards does
    ''' not alter a running timer.
    ''' </summary>
    Private FMsgTimer As Integer = 4000

    Private Sub dg2k004_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        StartPosition = FormStartPosition.CenterParent

        ShowIcon = False
        ShowInTaskbar = False
        FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
        ControlBox = False
        Width = MsgWidth

        Timer1.Interval = FMsgTimer
        ' The timer runs only for auto-closing messages; otherwise it never ticks.
        Timer1.Enabled = MsgAutoClose

        ' SetButtons also sets bYesNo, which the Ok and Ignore click handlers rely on later.
        SetButtons()
        SetMsgTyp()
        SetMsgView()

        ' The form is already placed when Shown fires, so it is centered again at its new size: on
        ' the screen, then on its owner where it has one.
        CenterToScreen()
        CenterToParent()

        ' Carriage returns are removed and each line feed becomes vbCrLf, the only line break a
        ' multiline TextBox shows, so "A" & vbLf & "B" and "A" & vbCrLf & "B" both show two lines.
        TB_Msg.Text = Replace(Replace(Msg, vbCr, ""), vbLf, vbCrLf)


        ' The details text is built as an optional location line, then MsgDetails, then MsgSql
        ' after a blank line. For example, location "Load", details "x" and empty SQL give "In
        ' Routine >Load<", a blank line, then "x".
        If MsgLocation Is Nothing = False Then
            If MsgLocation.Length > 0 Then
                RB_Details.Text = "In Routine >" & MsgLocation & "<" & vbLf & vbLf
            End If
        End If

        RB_Details.Text = RB_Details.Text & MsgDetails

        If MsgSql Is Nothing = False Then
            If MsgSql.Length > 0 Then
                RB_Details.Text = RB_Details.Text & vbLf & vbLf & MsgSql
            End If
        End If


    End Sub

    Private Sub dg2k004_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' dlgResult stays None unless a button or the timer set it, so any other way of closing
        ' returns None.
        Me.DialogResult = dlgResult
    End Sub


    Private Sub SetButtons()

        ' YesNo and YesNoCancel reuse Btn_Ok and Btn_Ignore, relabelled later as Yes and No
        ' through bYesNo; a value not listed leaves the designer's visibility unchanged.
        Select Case MsgBtn
            Case MessageBoxButtons.AbortRetryIgnore
                Btn_Cancel.Visible = True
                Btn_Retry.Visible = True
                Btn_Ignore.Visible = True

                Btn_Ok.Visible = False

            Case MessageBoxButtons.OK
                Btn_Cancel.Visible = False
                Btn_Retry.Visible = False
                Btn_Ignore.Visible = False

                Btn_Ok.Visible = True

            Case MessageBoxButtons.OKCancel
                Btn_Cancel.Visible = True
                Btn_Retry.Visible = False
                Btn_Ignore.Visible = False

                Btn_Ok.Visible = True

            Case MessageBoxButtons.RetryCancel
                Btn_Cancel.Visible = True
                Btn_Retry.Visible = True
                Btn_Ignore.Visible = False

                Btn_Ok.Visible = False

            Case MessageBoxButtons.YesNo
                Btn_Cancel.Visible = False
                Btn_Retry.Visible = False
                Btn_Ignore.Visible = True

                Btn_Ok.Visible = True

                bYesNo = True

                ' Only Button1 as default moves focus here, to the Yes button.
                Select Case MsgBtnDef
                    Case MessageBoxDefaultButton.Button1
                        Btn_Ok.Focus()
                End Select


            Case MessageBoxButtons.YesNoCancel
                Btn_Cancel.Visible = True
                Btn_Retry.Visible = False
                Btn_Ignore.Visible = True

                Btn_Ok.Visible = True

                bYesNo = True
        End Select


        ' Only MsgDetails enables the Details button; a location or SQL text alone does not.
        If MsgDetails.Length > 0 Then
            Btn_Details.Visible = True
        Else
            Btn_Details.Visible = False
        End If

        ' Auto-close overrides every choice above and hides all answer buttons, but leaves Details
        ' as it was.
        If MsgAutoClose = True Then
            Btn_Cancel.Visible = False
            Btn_Retry.Visible = False
            Btn_Ignore.Visible = False

            Btn_Ok.Visible = False
        End If


        ' Captions are fetched only for visible buttons, from the "FORM" group in the current
        ' language.
        If Btn_Cancel.Visible = True Then
            Btn_Cancel.Text = SBSTools.ks001.GetText(SBSTools.SysVar.Gs_LANG, "FORM", "BTN_CANCEL")
        End If

        If Btn_Retry.Visible = True Then
            Btn_Retry.Text = SBSTools.ks001.GetText(SBSTools.SysVar.Gs_LANG, "FORM", "BTN_RETRY")
        End If

        If Btn_Ignore.Visible = True Then
            If bYesNo = False Then
                Btn_Ignore.Text = SBSTools.ks001.GetText(SBSTools.SysVar.Gs_LANG, "FORM", "BTN_IGNORE")
            Else
                Btn_Ignore.Text = SBSTools.ks001.GetText(SBSTools.SysVar.Gs_LANG, "FORM", "BTN_NO")
            End If
        End If

        If Btn_Ok.Visible = True Then
            If bYesNo = False Then
                Btn_Ok.Text = SBSTools.ks001.GetText(SBSTools.SysVar.Gs_LANG, "FORM", "BTN_OK")
            Else
                Btn_Ok.Text = SBSTools.ks001.GetText(SBSTools.SysVar.Gs_LANG, "FORM", "BTN_YES")
            End If
        End If

        If Btn_Details.Visible = True Then
            Btn_Details.Text = SBSTools.ks001.GetText(SBSTools.SysVar.Gs_LANG, "FORM", "BTN_DETAILS")
        End If

    End Sub

    Private Sub SetMsgTyp()

        Dim sTyp As String = ""

        ' MSG and any unlisted type fall back to the INFO icon and caption. The caption key is
        ' Applkz, an underscore and the suffix, e.g. ERR gives "DG2K004_ERROR".
        Select Case MsgTyp
            Case SBSTools.MsgType.INFO
                Btn_Pic.ImageIndex = 4
                sTyp = "INFO"
            Case SBSTools.MsgType.ERR
                Btn_Pic.ImageIndex = 2
                sTyp = "ERROR"
            Case SBSTools.MsgType.MSG
                Btn_Pic.ImageIndex = 4
                sTyp = "INFO"
            Case SBSTools.MsgType.NOTICE
                Btn_Pic.ImageIndex = 3
                sTyp = "NACHRICHT"
            Case SBSTools.MsgType.WARN
                Btn_Pic.ImageIndex = 1
                sTyp = "WARNUNG"
            Case Else
                Btn_Pic.ImageIndex = 4
                sTyp = "INFO"
        End Select

        Me.Text = SBSTools.ks001.GetText(SBSTools.SysVar.Gs_LANG, "FORM", Applkz & "_" & sTyp)

    End Sub

    Private Sub SetMsgView()

        PN_Msg.Height = MsgHeight

        ' Hidden details let the message panel fill the form; shown details dock it to the top
        ' with the details panel below.
        If bShowDetails = False Then
            PN_Details.Visible = False
            PN_Msg.Dock = DockStyle.Fill

            Me.Height = MsgHeight
        End If

        If bShowDetails = True Then
            PN_Msg.Dock = DockStyle.Top

            PN_Details.Visible = True
            PN_Details.Height = DetailsHeight

            Me.Height = MsgHeight + DetailsHeight
        End If

        ' The button panel takes Btn_Ok's height even when Btn_Ok is hidden.
        PN_Btn.Height = Btn_Ok.Height

    End Sub

    Private Sub Btn_Details_Click(sender As Object, e As EventArgs) Handles Btn_Details.Click
        If bShowDetails = True Then
            bShowDetails = False
        Else
            bShowDetails = True
        End If

        SetMsgView()
    End Sub

    ''' <summary>
    ''' Under YesNo or YesNoCancel this button answers Yes instead of OK.
    ''' </summary>
    Private Sub Btn_Ok_Click(sender As Object, e As EventArgs) Handles Btn_Ok.Click
        If bYesNo = False Then
            dlgResult = DialogResult.OK
        Else
            dlgResult = DialogResult.Yes
        End If

        Me.Close()
    End Sub

    Private Sub Btn_Cancel_Click(sender As Object, e As EventArgs) Handles Btn_Cancel.Click
        dlgResult = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Btn_Retry_Click(sender As Object, e As EventArgs) Handles Btn_Retry.Click
        dlgResult = DialogResult.Retry
        Me.Close()
    End Sub

    ''' <summary>
    ''' Under YesNo or YesNoCancel this button answers No instead of Ignore.
    ''' </summary>
    Private Sub Btn_Ignore_Click(sender As Object, e As EventArgs) Handles Btn_Ignore.Click
        If bYesNo = False Then
            dlgResult = DialogResult.Ignore
        Else
            dlgResult = DialogResult.No
        End If

        Me.Close()
    End Sub

    Private Sub dg2k004_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Dim KeyNumber As Integer = 0
        Dim bHandled As Boolean = False

        ' Only key number 1867 is handled: it copies the selected text of whichever text box has
        ' focus; every other key is left unhandled for normal processing.
        KeyNumber = to000_Sys.to000.GetKeyNumber(sender, e, False)

        Select Case KeyNumber
            Case 1867
                If TB_Msg.Visible = True And TB_Msg.Focused = True Then
                    Clipboard.SetText(TB_Msg.SelectedText)
                    bHandled = True
                End If
                If RB_Details.Visible = True And RB_Details.Focused = True Then
                    Clipboard.SetText(RB_Details.SelectedText)
                    bHandled = True
                End If
            Case Else
        End Select

        e.Handled = bHandled

    End Sub
    ''' <summary>
    ''' Typed Object, so the setter converts with CInt: "2500" becomes 2500 ms, and a non-numeric
    ''' value throws InvalidCastException.
    ''' </summary>
    Public Property MsgTimer() As Object
        Get
            Return FMsgTimer
        End Get
        Set(ByVal Value As Object)
            FMsgTimer = CInt(Value)
        End Set

    End Property

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' An automatic close counts as OK for the caller.
        dlgResult = DialogResult.OK
        Me.Close()
    End Sub
End Class
