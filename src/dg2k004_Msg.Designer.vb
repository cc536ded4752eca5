<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dg2k004_Msg
    Inherits System.Windows.Forms.Form
    'Ein Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso Not (components Is Nothing) Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dg2k004_Msg))
        Me.PN_Msg = New System.Windows.Forms.Panel()
        Me.PN_MsgText = New System.Windows.Forms.Panel()
        Me.TB_Msg = New System.Windows.Forms.TextBox()
        Me.PN_Picture = New System.Windows.Forms.Panel()
        Me.Btn_Pic = New System.Windows.Forms.Button()
        Me.IL_P = New System.Windows.Forms.ImageList(Me.components)
        Me.PN_Btn = New System.Windows.Forms.Panel()
        Me.Btn_Ok = New System.Windows.Forms.Button()
        Me.Btn_Retry = New System.Windows.Forms.Button()
        Me.Btn_Cancel = New System.Windows.Forms.Button()
        Me.Btn_Ignore = New System.Windows.Forms.Button()
        Me.Btn_Details = New System.Windows.Forms.Button()
        Me.PN_Details = New System.Windows.Forms.Panel()
        Me.RB_Details = New System.Windows.Forms.RichTextBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.PN_Msg.SuspendLayout()
        Me.PN_MsgText.SuspendLayout()
        Me.PN_Picture.SuspendLayout()
        Me.PN_Btn.SuspendLayout()
        Me.PN_Details.SuspendLayout()
        Me.SuspendLayout()
        '
        'PN_Msg
        '
        Me.PN_Msg.Controls.Add(Me.PN_MsgText)
        Me.PN_Msg.Controls.Add(Me.PN_Picture)
        Me.PN_Msg.Controls.Add(Me.PN_Btn)
        Me.PN_Msg.Dock = System.Windows.Forms.DockStyle.Top
        Me.PN_Msg.Location = New System.Drawing.Point(5, 5)
        Me.PN_Msg.Name = "PN_Msg"
        Me.PN_Msg.Size = New System.Drawing.Size(119, 121)
        Me.PN_Msg.TabIndex = 0
        '
        'PN_MsgText
        '
        Me.PN_MsgText.Controls.Add(Me.TB_Msg)
        Me.PN_MsgText.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PN_MsgText.Location = New System.Drawing.Point(82, 0)
        Me.PN_MsgText.Name = "PN_MsgText"
        Me.PN_MsgText.Padding = New System.Windows.Forms.Padding(8, 10, 8, 8)
        Me.PN_MsgText.Size = New System.Drawing.Size(37, 96)
        Me.PN_MsgText.TabIndex = 3
        '
        'TB_Msg
        '
        Me.TB_Msg.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TB_Msg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TB_Msg.Location = New System.Drawing.Point(8, 10)
        Me.TB_Msg.Multiline = True
        Me.TB_Msg.Name = "TB_Msg"
        Me.TB_Msg.ReadOnly = True
        Me.TB_Msg.Size = New System.Drawing.Size(21, 78)
        Me.TB_Msg.TabIndex = 0
        Me.TB_Msg.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'PN_Picture
        '
        Me.PN_Picture.Controls.Add(Me.Btn_Pic)
        Me.PN_Picture.Dock = System.Windows.Forms.DockStyle.Left
        Me.PN_Picture.Location = New System.Drawing.Point(0, 0)
        Me.PN_Picture.Name = "PN_Picture"
        Me.PN_Picture.Size = New System.Drawing.Size(82, 96)
        Me.PN_Picture.TabIndex = 2
        '
        'Btn_Pic
        '
        Me.Btn_Pic.CausesValidation = False
        Me.Btn_Pic.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Btn_Pic.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Btn_Pic.FlatAppearance.BorderSize = 0
        Me.Btn_Pic.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.Control
        Me.Btn_Pic.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.Control
        Me.Btn_Pic.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btn_Pic.ImageIndex = 0
        Me.Btn_Pic.ImageList = Me.IL_P
        Me.Btn_Pic.Location = New System.Drawing.Point(0, 0)
        Me.Btn_Pic.Margin = New System.Windows.Forms.Padding(0)
        Me.Btn_Pic.Name = "Btn_Pic"
        Me.Btn_Pic.Padding = New System.Windows.Forms.Padding(8)
        Me.Btn_Pic.Size = New System.Drawing.Size(82, 96)
        Me.Btn_Pic.TabIndex = 1
        Me.Btn_Pic.TabStop = False
        Me.Btn_Pic.UseVisualStyleBackColor = True
        '
        'IL_P
        '
        Me.IL_P.ImageStream = CType(resources.GetObject("IL_P.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.IL_P.TransparentColor = System.Drawing.Color.Transparent
        Me.IL_P.Images.SetKeyName(0, "question.ico")
        Me.IL_P.Images.SetKeyName(1, "warning.ico")
        Me.IL_P.Images.SetKeyName(2, "error.ico")
        Me.IL_P.Images.SetKeyName(3, "exclamation.ico")
        Me.IL_P.Images.SetKeyName(4, "information.ico")
        '
        'PN_Btn
        '
        Me.PN_Btn.Controls.Add(Me.Btn_Ok)
        Me.PN_Btn.Controls.Add(Me.Btn_Retry)
        Me.PN_Btn.Controls.Add(Me.Btn_Cancel)
        Me.PN_Btn.Controls.Add(Me.Btn_Ignore)
        Me.PN_Btn.Controls.Add(Me.Btn_Details)
        Me.PN_Btn.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.PN_Btn.Location = New System.Drawing.Point(0, 96)
        Me.PN_Btn.Name = "PN_Btn"
        Me.PN_Btn.Padding = New System.Windows.Forms.Padding(5, 0, 10, 0)
        Me.PN_Btn.Size = New System.Drawing.Size(119, 25)
        Me.PN_Btn.TabIndex = 0
        '
        'Btn_Ok
        '
        Me.Btn_Ok.Dock = System.Windows.Forms.DockStyle.Right
        Me.Btn_Ok.Location = New System.Drawing.Point(-191, 0)
        Me.Btn_Ok.Name = "Btn_Ok"
        Me.Btn_Ok.Size = New System.Drawing.Size(75, 25)
        Me.Btn_Ok.TabIndex = 7
        Me.Btn_Ok.Text = "Btn_Ok"
        Me.Btn_Ok.UseVisualStyleBackColor = True
        '
        'Btn_Retry
        '
        Me.Btn_Retry.Dock = System.Windows.Forms.DockStyle.Right
        Me.Btn_Retry.Location = New System.Drawing.Point(-116, 0)
        Me.Btn_Retry.Name = "Btn_Retry"
        Me.Btn_Retry.Size = New System.Drawing.Size(75, 25)
        Me.Btn_Retry.TabIndex = 6
        Me.Btn_Retry.Text = "Btn_Retry"
        Me.Btn_Retry.UseVisualStyleBackColor = True
        '
        'Btn_Cancel
        '
        Me.Btn_Cancel.Dock = System.Windows.Forms.DockStyle.Right
        Me.Btn_Cancel.Location = New System.Drawing.Point(-41, 0)
        Me.Btn_Cancel.Name = "Btn_Cancel"
        Me.Btn_Cancel.Size = New System.Drawing.Size(75, 25)
        Me.Btn_Cancel.TabIndex = 5
        Me.Btn_Cancel.Text = "Btn_Cancel"
        Me.Btn_Cancel.UseVisualStyleBackColor = True
        '
        'Btn_Ignore
        '
        Me.Btn_Ignore.Dock = System.Windows.Forms.DockStyle.Right
        Me.Btn_Ignore.Location = New System.Drawing.Point(34, 0)
        Me.Btn_Ignore.Name = "Btn_Ignore"
        Me.Btn_Ignore.Size = New System.Drawing.Size(75, 25)
        Me.Btn_Ignore.TabIndex = 4
        Me.Btn_Ignore.Text = "Btn_Ignore"
        Me.Btn_Ignore.UseVisualStyleBackColor = True
        '
        'Btn_Details
        '
        Me.Btn_Details.Dock = System.Windows.Forms.DockStyle.Left
        Me.Btn_Details.Location = New System.Drawing.Point(5, 0)
        Me.Btn_Details.Name = "Btn_Details"
        Me.Btn_Details.Size = New System.Drawing.Size(75, 25)
        Me.Btn_Details.TabIndex = 0
        Me.Btn_Details.Text = "Btn_Details"
        Me.Btn_Details.UseVisualStyleBackColor = True
        '
        'PN_Details
        '
        Me.PN_Details.Controls.Add(Me.RB_Details)
        Me.PN_Details.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PN_Details.Location = New System.Drawing.Point(5, 126)
        Me.PN_Details.Name = "PN_Details"
        Me.PN_Details.Size = New System.Drawing.Size(119, 0)
        Me.PN_Details.TabIndex = 1
        '
        'RB_Details
        '
        Me.RB_Details.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.RB_Details.CausesValidation = False
        Me.RB_Details.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RB_Details.Location = New System.Drawing.Point(0, 0)
        Me.RB_Details.Name = "RB_Details"
        Me.RB_Details.Size = New System.Drawing.Size(119, 0)
        Me.RB_Details.TabIndex = 0
        Me.RB_Details.Text = ""
        '
        'Timer1
        '
        Me.Timer1.Interval = 4000
        '
        'dg2k004_Msg
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(129, 0)
        Me.ControlBox = False
        Me.Controls.Add(Me.PN_Details)
        Me.Controls.Add(Me.PN_Msg)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.KeyPreview = True
        Me.Name = "dg2k004_Msg"
        Me.Padding = New System.Windows.Forms.Padding(5)
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "dg2k004"
        Me.TopMost = True
        Me.PN_Msg.ResumeLayout(False)
        Me.PN_MsgText.ResumeLayout(False)
        Me.PN_MsgText.PerformLayout()
        Me.PN_Picture.ResumeLayout(False)
        Me.PN_Btn.ResumeLayout(False)
        Me.PN_Details.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PN_Msg As Panel
    Friend WithEvents PN_MsgText As Panel
    Friend WithEvents PN_Picture As Panel
    Friend WithEvents PN_Btn As Panel
    Friend WithEvents PN_Details As Panel
    Friend WithEvents Btn_Details As Button
    Friend WithEvents RB_Details As RichTextBox
    Friend WithEvents Btn_Ok As Button
    Friend WithEvents Btn_Retry As Button
    Friend WithEvents Btn_Cancel As Button
    Friend WithEvents Btn_Ignore As Button
    Private WithEvents TB_Msg As TextBox
    Friend WithEvents Btn_Pic As Button
    Friend WithEvents IL_P As ImageList
    Friend WithEvents Timer1 As Timer
End Class
