''' <summary>
''' Tests that drive dg2k004_Msg through a real ShowDialog, as a calling program would. Each test
''' sets the dialog's properties and hands Show a block of checks that runs once the dialog is on
''' screen. That block ends by clicking a button, and the test then checks the DialogResult that
''' ShowDialog returned. SBSTools.SysVar.Gs_LANG is shared static state: a test that does not set it
''' runs in whatever language the previous test left. The copy test needs an X display with xdotool
''' and a working clipboard.
''' </summary>
Public Class MsgTests

    ' Shows the dialog as a caller does and runs Act once it is on screen; a failure in Act, or a
    ' dialog still open after 5 seconds, closes it, so a broken job fails instead of hanging.
    Private Function Show(Dlg As dg2k004_Msg, Act As Action) As DialogResult
        Dim Failure As Exception = Nothing
        ' A WinForms Timer ticks on the thread that runs the dialog's message loop, so the Close
        ' in its Tick handler happens inside ShowDialog. A dialog closed this way returns Cancel.
        Dim Limit As New Timer With {.Interval = 5000, .Enabled = True}
        AddHandler Limit.Tick, Sub() Dlg.Close()
        ' BeginInvoke queues Act until the Shown handlers have returned, so Act runs while the
        ' modal loop is pumping and its clicks can end ShowDialog.
        AddHandler Dlg.Shown, Sub() Dlg.BeginInvoke(Sub()
                                                        Try
                                                            Act()
                                                        Catch ex As Exception
                                                            ' The exception is kept here rather than left to
                                                            ' escape the message loop; the dialog is then closed
                                                            ' so that ShowDialog returns and the exception can
                                                            ' be thrown below.
                                                            Failure = ex
                                                            Dlg.Close()
                                                        End Try
                                                    End Sub)
        Dim Result = Dlg.ShowDialog()
        Limit.Dispose()
        ' The new exception carries the original as its InnerException, so the failing assertion's
        ' details are not lost.
        If Failure IsNot Nothing Then Throw New Exception(Failure.Message, Failure)
        Return Result
    End Function

    Private Function Find(Dlg As dg2k004_Msg, Name As String) As Control
        ' Searching all children also finds controls nested inside panels. Indexing (0) throws
        ' when no control has that name.
        Return Dlg.Controls.Find(Name, True)(0)
    End Function

    Private Sub Click(Dlg As dg2k004_Msg, Name As String)
        CType(Find(Dlg, Name), Button).PerformClick()
    End Sub

    <Fact>
    Public Sub Buttons_ShowTheModeInTheLanguage_AndAnswerTheClick()
        ' Gs_LANG picks the row of the text table, so "EN" gives the captions "OK" and "Cancel".
        SBSTools.SysVar.Gs_LANG = "EN"
        Dim Dlg As New dg2k004_Msg With {.Msg = "A" & vbCrLf & "B", .MsgBtn = MessageBoxButtons.OKCancel}
        Dim Result = Show(Dlg, Sub()
                                   Assert.Equal("A" & vbCrLf & "B", Find(Dlg, "TB_Msg").Text)
                                   Assert.Equal("OK", Find(Dlg, "Btn_Ok").Text)
                                   Assert.Equal("Cancel", Find(Dlg, "Btn_Cancel").Text)
                                   Assert.False(Find(Dlg, "Btn_Retry").Visible Or Find(Dlg, "Btn_Ignore").Visible)
                                   Click(Dlg, "Btn_Cancel")
                               End Sub)
        Assert.Equal(DialogResult.Cancel, Result)
    End Sub

    <Fact>
    Public Sub Type_ChoosesTheIconAndTheCaption()
        SBSTools.SysVar.Gs_LANG = "DE"
        Dim Dlg As New dg2k004_Msg With {.Msg = "x", .MsgTyp = SBSTools.MsgType.ERR}
        Show(Dlg, Sub()
                      ' The ERR type shows image 2 on the picture button, and its caption "Fehler"
                      ' comes from the DE row under DG2K004_ERROR.
                      Assert.Equal(2, CType(Find(Dlg, "Btn_Pic"), Button).ImageIndex)
                      Assert.Equal("Fehler", Dlg.Text)
                      Click(Dlg, "Btn_Ok")
                  End Sub)
    End Sub

    <Fact>
    Public Sub Details_ShowLocationDetailsAndSql_AndEachClickTogglesThePanel()
        Dim Dlg As New dg2k004_Msg With {.Msg = "x", .MsgLocation = "Mod.Sub", .MsgDetails = "D", .MsgSql = "SELECT 1"}
        Show(Dlg, Sub()
                      ' The location is wrapped as "In Routine >…<", and it, the details and the
                      ' SQL are joined by blank lines made of two vbLf.
                      Assert.Equal("In Routine >Mod.Sub<" & vbLf & vbLf & "D" & vbLf & vbLf & "SELECT 1", Find(Dlg, "RB_Details").Text)
                      ' The dialog is 150 high while the details panel is closed and 350 while it
                      ' is open, so each click adds or removes 200.
                      Assert.Equal(150, Dlg.Height)
                      Click(Dlg, "Btn_Details")
                      Assert.Equal(350, Dlg.Height)
                      Assert.True(Find(Dlg, "PN_Details").Visible)
                      Click(Dlg, "Btn_Details")
                      Assert.Equal(150, Dlg.Height)
                      Assert.False(Find(Dlg, "PN_Details").Visible)
                      Click(Dlg, "Btn_Ok")
                  End Sub)
    End Sub

    <Fact>
    Public Sub AutoClose_HidesTheAnswers_AndClosesByItselfWithOK()
        ' Act clicks nothing, so an OK result shows that the dialog's own 300 ms timer closed it.
        ' The 5-second limit would have produced Cancel.
        Dim Dlg As New dg2k004_Msg With {.Msg = "x", .MsgBtn = MessageBoxButtons.YesNoCancel, .MsgAutoClose = True, .MsgTimer = "300"}
        Dim Result = Show(Dlg, Sub()
                                   For Each Name In {"Btn_Ok", "Btn_Cancel", "Btn_Retry", "Btn_Ignore"}
                                       Assert.False(Find(Dlg, Name).Visible, Name)
                                   Next
                               End Sub)
        Assert.Equal(DialogResult.OK, Result)
    End Sub

    <Fact>
    Public Sub Copy_CtrlC_PutsTheSelectedMessageOnTheClipboard()
        ' The clipboard is first set to "none", so a copy that never happens leaves a value the
        ' assertion rejects.
        Clipboard.SetText("none")
        Dim Dlg As New dg2k004_Msg With {.Msg = "Hello World"}
        Show(Dlg, Sub()
                      Dim Box = CType(Find(Dlg, "TB_Msg"), TextBox)
                      Box.Focus()
                      Box.Select(0, 5)
                      ' A real key press through the X server, as a user types it.
                      Diagnostics.Process.Start("xdotool", "key ctrl+c").WaitForExit()
                      ' This pumps messages for about 500 ms so the key press reaches the box and
                      ' the handler before the clipboard is read.
                      For i = 1 To 50 : Application.DoEvents() : Threading.Thread.Sleep(10) : Next
                      Assert.Equal("Hello", Clipboard.GetText())
                      Click(Dlg, "Btn_Ok")
                  End Sub)
    End Sub

    <Fact>
    Public Sub YesNoModes_AnswerYesAndNo_WithTheirCaptions()
        SBSTools.SysVar.Gs_LANG = "DE"
        Dim Dlg As New dg2k004_Msg With {.Msg = "x", .MsgBtn = MessageBoxButtons.YesNo}
        Dim Result = Show(Dlg, Sub()
                                   Assert.Equal("Ja", Find(Dlg, "Btn_Ok").Text)
                                   ' In the Yes/No modes Btn_Ok carries Yes and Btn_Ignore carries
                                   ' No; clicking Btn_Ignore further down gives No.
                                   Assert.Equal("Nein", Find(Dlg, "Btn_Ignore").Text)
                                   Assert.False(Find(Dlg, "Btn_Cancel").Visible)
                                   Click(Dlg, "Btn_Ok")
                               End Sub)
        Assert.Equal(DialogResult.Yes, Result)
        Dlg = New dg2k004_Msg With {.Msg = "x", .MsgBtn = MessageBoxButtons.YesNoCancel}
        Result = Show(Dlg, Sub()
                               Assert.True(Find(Dlg, "Btn_Cancel").Visible)
                               Click(Dlg, "Btn_Ignore")
                           End Sub)
        Assert.Equal(DialogResult.No, Result)
    End Sub

    <Fact>
    Public Sub AbortRetryIgnore_ShowsRetryCancelAndIgnore()
        SBSTools.SysVar.Gs_LANG = "EN"
        Dim Dlg As New dg2k004_Msg With {.Msg = "x", .MsgBtn = MessageBoxButtons.AbortRetryIgnore}
        Dim Result = Show(Dlg, Sub()
                                   ' AbortRetryIgnore hides Ok and shows Retry, Cancel and Ignore,
                                   ' each button returning its own result.
                                   Assert.False(Find(Dlg, "Btn_Ok").Visible)
                                   Assert.Equal("Retry", Find(Dlg, "Btn_Retry").Text)
                                   Assert.True(Find(Dlg, "Btn_Cancel").Visible)
                                   Assert.Equal("Ignore", Find(Dlg, "Btn_Ignore").Text)
                                   Click(Dlg, "Btn_Ignore")
                               End Sub)
        Assert.Equal(DialogResult.Ignore, Result)
        Dlg = New dg2k004_Msg With {.Msg = "x", .MsgBtn = MessageBoxButtons.AbortRetryIgnore}
        Assert.Equal(DialogResult.Retry, Show(Dlg, Sub() Click(Dlg, "Btn_Retry")))
    End Sub

    <Fact>
    Public Sub Details_WithoutDetailsHidesTheButton_WithoutLocationOrSqlAreJustTheDetails()
        Dim Dlg As New dg2k004_Msg With {.Msg = "x"}
        Show(Dlg, Sub()
                      Assert.False(Find(Dlg, "Btn_Details").Visible)
                      Click(Dlg, "Btn_Ok")
                  End Sub)
        Dim Dlg2 As New dg2k004_Msg With {.Msg = "x", .MsgDetails = "D"}
        Show(Dlg2, Sub()
                       Assert.True(Find(Dlg2, "Btn_Details").Visible)
                       ' With only MsgDetails set, the panel text is the details alone, with no
                       ' location prefix and no SQL.
                       Assert.Equal("D", Find(Dlg2, "RB_Details").Text)
                       Click(Dlg2, "Btn_Ok")
                   End Sub)
    End Sub

    <Fact>
    Public Sub MsgTimer_ThatCIntCannotTake_Throws()
        Dim Dlg As New dg2k004_Msg
        ' The setter itself converts with CInt, so an unparseable string fails on assignment,
        ' before the dialog is ever shown.
        Assert.Throws(Of InvalidCastException)(Sub() Dlg.MsgTimer = "soon")
    End Sub

End Class
