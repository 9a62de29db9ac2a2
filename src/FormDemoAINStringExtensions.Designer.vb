<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormDemoAINStringExtensions
    Inherits System.Windows.Forms.Form

    'Форма переопределяет dispose для очистки списка компонентов.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Является обязательной для конструктора форм Windows Forms
    Private components As System.ComponentModel.IContainer

    'Примечание: следующая процедура является обязательной для конструктора форм Windows Forms
    'Для ее изменения используйте конструктор форм Windows Form.  
    'Не изменяйте ее в редакторе исходного кода.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TextBoxTestString = New System.Windows.Forms.TextBox()
        Me.LabelTestString = New System.Windows.Forms.Label()
        Me.TextBoxResults = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'TextBoxTestString
        '
        Me.TextBoxTestString.Location = New System.Drawing.Point(12, 26)
        Me.TextBoxTestString.Name = "TextBoxTestString"
        Me.TextBoxTestString.Size = New System.Drawing.Size(612, 20)
        Me.TextBoxTestString.TabIndex = 0
        '
        'LabelTestString
        '
        Me.LabelTestString.AutoSize = True
        Me.LabelTestString.Location = New System.Drawing.Point(12, 9)
        Me.LabelTestString.Name = "LabelTestString"
        Me.LabelTestString.Size = New System.Drawing.Size(96, 13)
        Me.LabelTestString.TabIndex = 1
        Me.LabelTestString.Text = "Тестовая строка:"
        '
        'TextBoxResults
        '
        Me.TextBoxResults.Location = New System.Drawing.Point(12, 64)
        Me.TextBoxResults.Multiline = True
        Me.TextBoxResults.Name = "TextBoxResults"
        Me.TextBoxResults.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBoxResults.Size = New System.Drawing.Size(612, 539)
        Me.TextBoxResults.TabIndex = 3
        '
        'FormDemoAINStringExtensions
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(638, 615)
        Me.Controls.Add(Me.TextBoxResults)
        Me.Controls.Add(Me.LabelTestString)
        Me.Controls.Add(Me.TextBoxTestString)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormDemoAINStringExtensions"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "[Dalnotix.Ru] Пример работы с библиотекой AINStringUtils и классом AINStringEx" &
    "tensions"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TextBoxTestString As TextBox
    Friend WithEvents LabelTestString As Label
    Friend WithEvents TextBoxResults As TextBox
End Class
