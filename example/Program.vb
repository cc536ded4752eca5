' Shows dg2k004_Msg as a calling program does. Arguments, each optional after the first:
' message, type (INFO, ERR, MSG, NOTICE, WARN), buttons (a MessageBoxButtons name), details,
' location, SQL, auto-close milliseconds, language.
Module Program

    <STAThread>
    Sub Main(args As String())
        Dim Dlg As New dg2k004_Msg
        Dlg.Msg = args(0)
        If args.Length > 1 Then Dlg.MsgTyp = [Enum].Parse(GetType(SBSTools.MsgType), args(1), True)
        If args.Length > 2 Then Dlg.MsgBtn = [Enum].Parse(GetType(MessageBoxButtons), args(2), True)
        If args.Length > 3 Then Dlg.MsgDetails = args(3)
        If args.Length > 4 Then Dlg.MsgLocation = args(4)
        If args.Length > 5 Then Dlg.MsgSql = args(5)
        If args.Length > 6 AndAlso args(6).Length > 0 Then
            Dlg.MsgAutoClose = True
            Dlg.MsgTimer = args(6)
        End If
        If args.Length > 7 Then SBSTools.SysVar.Gs_LANG = args(7)
        Console.WriteLine(Dlg.ShowDialog().ToString())
    End Sub

End Module
