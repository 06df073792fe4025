<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        components = New ComponentModel.Container()
        Button1 = New Button()
        Button2 = New Button()
        Button3 = New Button()
        Button4 = New Button()
        Button5 = New Button()
        Button6 = New Button()
        Button7 = New Button()
        Button8 = New Button()
        Button9 = New Button()
        Button10 = New Button()
        TimerConnection = New Timer(components)
        StatusStrip1 = New StatusStrip()
        ToolStripStatusLabel1 = New ToolStripStatusLabel()
        TimerMain = New Timer(components)
        Button11 = New Button()
        Label1 = New Label()
        StatusStrip1.SuspendLayout()
        SuspendLayout()
        ' 
        ' Button1
        ' 
        Button1.Font = New Font("Segoe UI", 11.25F)
        Button1.Location = New Point(12, 52)
        Button1.Name = "Button1"
        Button1.Size = New Size(525, 50)
        Button1.TabIndex = 0
        Button1.Text = "Button1"
        Button1.TextAlign = ContentAlignment.MiddleLeft
        Button1.UseVisualStyleBackColor = True
        ' 
        ' Button2
        ' 
        Button2.Font = New Font("Segoe UI", 11.25F)
        Button2.Location = New Point(12, 108)
        Button2.Name = "Button2"
        Button2.Size = New Size(525, 50)
        Button2.TabIndex = 1
        Button2.Text = "Button2"
        Button2.TextAlign = ContentAlignment.MiddleLeft
        Button2.UseVisualStyleBackColor = True
        ' 
        ' Button3
        ' 
        Button3.Font = New Font("Segoe UI", 11.25F)
        Button3.Location = New Point(12, 164)
        Button3.Name = "Button3"
        Button3.Size = New Size(525, 50)
        Button3.TabIndex = 2
        Button3.Text = "Button3"
        Button3.TextAlign = ContentAlignment.MiddleLeft
        Button3.UseVisualStyleBackColor = True
        ' 
        ' Button4
        ' 
        Button4.Font = New Font("Segoe UI", 11.25F)
        Button4.Location = New Point(12, 218)
        Button4.Name = "Button4"
        Button4.Size = New Size(525, 50)
        Button4.TabIndex = 3
        Button4.Text = "Button4"
        Button4.TextAlign = ContentAlignment.MiddleLeft
        Button4.UseVisualStyleBackColor = True
        ' 
        ' Button5
        ' 
        Button5.Font = New Font("Segoe UI", 11.25F)
        Button5.Location = New Point(12, 274)
        Button5.Name = "Button5"
        Button5.Size = New Size(525, 50)
        Button5.TabIndex = 4
        Button5.Text = "Button5"
        Button5.TextAlign = ContentAlignment.MiddleLeft
        Button5.UseVisualStyleBackColor = True
        ' 
        ' Button6
        ' 
        Button6.Font = New Font("Segoe UI", 11.25F)
        Button6.Location = New Point(12, 330)
        Button6.Name = "Button6"
        Button6.Size = New Size(525, 50)
        Button6.TabIndex = 5
        Button6.Text = "Button6"
        Button6.TextAlign = ContentAlignment.MiddleLeft
        Button6.UseVisualStyleBackColor = True
        ' 
        ' Button7
        ' 
        Button7.Font = New Font("Segoe UI", 11.25F)
        Button7.Location = New Point(12, 386)
        Button7.Name = "Button7"
        Button7.Size = New Size(525, 50)
        Button7.TabIndex = 6
        Button7.Text = "Button7"
        Button7.TextAlign = ContentAlignment.MiddleLeft
        Button7.UseVisualStyleBackColor = True
        ' 
        ' Button8
        ' 
        Button8.Font = New Font("Segoe UI", 11.25F)
        Button8.Location = New Point(12, 442)
        Button8.Name = "Button8"
        Button8.Size = New Size(525, 50)
        Button8.TabIndex = 7
        Button8.Text = "Button8"
        Button8.TextAlign = ContentAlignment.MiddleLeft
        Button8.UseVisualStyleBackColor = True
        ' 
        ' Button9
        ' 
        Button9.Font = New Font("Segoe UI", 11.25F)
        Button9.Location = New Point(12, 498)
        Button9.Name = "Button9"
        Button9.Size = New Size(525, 50)
        Button9.TabIndex = 8
        Button9.Text = "Button9"
        Button9.TextAlign = ContentAlignment.MiddleLeft
        Button9.UseVisualStyleBackColor = True
        ' 
        ' Button10
        ' 
        Button10.Font = New Font("Segoe UI", 11.25F)
        Button10.Location = New Point(12, 554)
        Button10.Name = "Button10"
        Button10.Size = New Size(525, 50)
        Button10.TabIndex = 9
        Button10.Text = "Button10"
        Button10.TextAlign = ContentAlignment.MiddleLeft
        Button10.UseVisualStyleBackColor = True
        ' 
        ' TimerConnection
        ' 
        TimerConnection.Enabled = True
        TimerConnection.Interval = 1000
        ' 
        ' StatusStrip1
        ' 
        StatusStrip1.Items.AddRange(New ToolStripItem() {ToolStripStatusLabel1})
        StatusStrip1.Location = New Point(0, 613)
        StatusStrip1.Name = "StatusStrip1"
        StatusStrip1.Size = New Size(800, 22)
        StatusStrip1.TabIndex = 10
        StatusStrip1.Text = "StatusStrip1"
        ' 
        ' ToolStripStatusLabel1
        ' 
        ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        ToolStripStatusLabel1.Size = New Size(120, 17)
        ToolStripStatusLabel1.Text = "ToolStripStatusLabel1"
        ' 
        ' TimerMain
        ' 
        TimerMain.Interval = 1000
        ' 
        ' Button11
        ' 
        Button11.Location = New Point(610, 12)
        Button11.Name = "Button11"
        Button11.Size = New Size(123, 81)
        Button11.TabIndex = 11
        Button11.Text = "Show GSX Menü"
        Button11.UseVisualStyleBackColor = True
        ' 
        ' Label1
        ' 
        Label1.AutoSize = True
        Label1.Font = New Font("Segoe UI", 11.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Label1.Location = New Point(12, 12)
        Label1.Name = "Label1"
        Label1.Size = New Size(53, 20)
        Label1.TabIndex = 12
        Label1.Text = "Label1"
        ' 
        ' Form1
        ' 
        AutoScaleDimensions = New SizeF(7F, 15F)
        AutoScaleMode = AutoScaleMode.Font
        ClientSize = New Size(800, 635)
        Controls.Add(Label1)
        Controls.Add(Button11)
        Controls.Add(StatusStrip1)
        Controls.Add(Button10)
        Controls.Add(Button9)
        Controls.Add(Button8)
        Controls.Add(Button7)
        Controls.Add(Button6)
        Controls.Add(Button5)
        Controls.Add(Button4)
        Controls.Add(Button3)
        Controls.Add(Button2)
        Controls.Add(Button1)
        Name = "Form1"
        Text = "GSX Remote Panel v1.1"
        StatusStrip1.ResumeLayout(False)
        StatusStrip1.PerformLayout()
        ResumeLayout(False)
        PerformLayout()
    End Sub

    Friend WithEvents Button1 As Button
    Friend WithEvents Button2 As Button
    Friend WithEvents Button3 As Button
    Friend WithEvents Button4 As Button
    Friend WithEvents Button5 As Button
    Friend WithEvents Button6 As Button
    Friend WithEvents Button7 As Button
    Friend WithEvents Button8 As Button
    Friend WithEvents Button9 As Button
    Friend WithEvents Button10 As Button
    Friend WithEvents TimerConnection As Timer
    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As ToolStripStatusLabel
    Friend WithEvents TimerMain As Timer
    Friend WithEvents Button11 As Button
    Friend WithEvents Label1 As Label
End Class
