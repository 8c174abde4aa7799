<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormChartBinary
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series2 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.ChartGrafik = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.txtxaxis = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtyaxis = New System.Windows.Forms.TextBox()
        Me.cmdAxis = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.rbbinary4 = New System.Windows.Forms.RadioButton()
        Me.rbbinary3 = New System.Windows.Forms.RadioButton()
        Me.rbbinary2 = New System.Windows.Forms.RadioButton()
        Me.rbbinary1 = New System.Windows.Forms.RadioButton()
        Me.txtymax = New System.Windows.Forms.TextBox()
        Me.txtymin = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtxmax = New System.Windows.Forms.TextBox()
        Me.txtxmin = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.Button4 = New System.Windows.Forms.Button()
        CType(Me.ChartGrafik, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button1.Location = New System.Drawing.Point(584, 430)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 3
        Me.Button1.Text = "Save Chart"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'ChartGrafik
        '
        Me.ChartGrafik.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        ChartArea1.Name = "ChartArea1"
        Me.ChartGrafik.ChartAreas.Add(ChartArea1)
        Me.ChartGrafik.Location = New System.Drawing.Point(12, 12)
        Me.ChartGrafik.Name = "ChartGrafik"
        Series1.ChartArea = "ChartArea1"
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Point
        Series1.Color = System.Drawing.Color.Navy
        Series1.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series1.Name = "Series1"
        Series2.BorderColor = System.Drawing.Color.Red
        Series2.ChartArea = "ChartArea1"
        Series2.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series2.Color = System.Drawing.Color.Red
        Series2.Name = "Series2"
        Me.ChartGrafik.Series.Add(Series1)
        Me.ChartGrafik.Series.Add(Series2)
        Me.ChartGrafik.Size = New System.Drawing.Size(648, 328)
        Me.ChartGrafik.TabIndex = 2
        Me.ChartGrafik.Text = "Chart2"
        '
        'txtxaxis
        '
        Me.txtxaxis.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtxaxis.Location = New System.Drawing.Point(78, 357)
        Me.txtxaxis.Name = "txtxaxis"
        Me.txtxaxis.Size = New System.Drawing.Size(214, 20)
        Me.txtxaxis.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(14, 360)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(61, 13)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Title X-axis:"
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(313, 360)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(61, 13)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Title Y-axis:"
        '
        'txtyaxis
        '
        Me.txtyaxis.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtyaxis.Location = New System.Drawing.Point(380, 357)
        Me.txtyaxis.Name = "txtyaxis"
        Me.txtyaxis.Size = New System.Drawing.Size(215, 20)
        Me.txtyaxis.TabIndex = 8
        '
        'cmdAxis
        '
        Me.cmdAxis.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdAxis.Location = New System.Drawing.Point(616, 355)
        Me.cmdAxis.Name = "cmdAxis"
        Me.cmdAxis.Size = New System.Drawing.Size(43, 23)
        Me.cmdAxis.TabIndex = 9
        Me.cmdAxis.Text = "ok"
        Me.cmdAxis.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.CheckBox1)
        Me.GroupBox1.Controls.Add(Me.Button3)
        Me.GroupBox1.Controls.Add(Me.rbbinary4)
        Me.GroupBox1.Controls.Add(Me.rbbinary3)
        Me.GroupBox1.Controls.Add(Me.rbbinary2)
        Me.GroupBox1.Controls.Add(Me.rbbinary1)
        Me.GroupBox1.Location = New System.Drawing.Point(14, 417)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(390, 40)
        Me.GroupBox1.TabIndex = 40
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Phase-zero:"
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Checked = True
        Me.CheckBox1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox1.Location = New System.Drawing.Point(240, 17)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(94, 17)
        Me.CheckBox1.TabIndex = 32
        Me.CheckBox1.Text = "Show function"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button3.Location = New System.Drawing.Point(340, 13)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(43, 23)
        Me.Button3.TabIndex = 31
        Me.Button3.Text = "ok"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'rbbinary4
        '
        Me.rbbinary4.AutoSize = True
        Me.rbbinary4.Location = New System.Drawing.Point(184, 16)
        Me.rbbinary4.Name = "rbbinary4"
        Me.rbbinary4.Size = New System.Drawing.Size(44, 17)
        Me.rbbinary4.TabIndex = 30
        Me.rbbinary4.TabStop = True
        Me.rbbinary4.Text = "max"
        Me.rbbinary4.UseVisualStyleBackColor = True
        '
        'rbbinary3
        '
        Me.rbbinary3.AutoSize = True
        Me.rbbinary3.Location = New System.Drawing.Point(124, 16)
        Me.rbbinary3.Name = "rbbinary3"
        Me.rbbinary3.Size = New System.Drawing.Size(41, 17)
        Me.rbbinary3.TabIndex = 29
        Me.rbbinary3.TabStop = True
        Me.rbbinary3.Text = "min"
        Me.rbbinary3.UseVisualStyleBackColor = True
        '
        'rbbinary2
        '
        Me.rbbinary2.AutoSize = True
        Me.rbbinary2.Location = New System.Drawing.Point(64, 16)
        Me.rbbinary2.Name = "rbbinary2"
        Me.rbbinary2.Size = New System.Drawing.Size(45, 17)
        Me.rbbinary2.TabIndex = 28
        Me.rbbinary2.TabStop = True
        Me.rbbinary2.Text = "zero"
        Me.rbbinary2.UseVisualStyleBackColor = True
        '
        'rbbinary1
        '
        Me.rbbinary1.AutoSize = True
        Me.rbbinary1.Checked = True
        Me.rbbinary1.Location = New System.Drawing.Point(13, 16)
        Me.rbbinary1.Name = "rbbinary1"
        Me.rbbinary1.Size = New System.Drawing.Size(44, 17)
        Me.rbbinary1.TabIndex = 27
        Me.rbbinary1.TabStop = True
        Me.rbbinary1.Text = "JD0"
        Me.rbbinary1.UseVisualStyleBackColor = True
        '
        'txtymax
        '
        Me.txtymax.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtymax.Location = New System.Drawing.Point(511, 391)
        Me.txtymax.Name = "txtymax"
        Me.txtymax.Size = New System.Drawing.Size(84, 20)
        Me.txtymax.TabIndex = 39
        '
        'txtymin
        '
        Me.txtymin.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtymin.Location = New System.Drawing.Point(380, 391)
        Me.txtymin.Name = "txtymin"
        Me.txtymin.Size = New System.Drawing.Size(90, 20)
        Me.txtymin.TabIndex = 38
        '
        'Label6
        '
        Me.Label6.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(476, 394)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(29, 13)
        Me.Label6.TabIndex = 37
        Me.Label6.Text = "max:"
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(354, 394)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(26, 13)
        Me.Label7.TabIndex = 36
        Me.Label7.Text = "min:"
        '
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(313, 394)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(35, 13)
        Me.Label8.TabIndex = 35
        Me.Label8.Text = "Y-axis"
        '
        'txtxmax
        '
        Me.txtxmax.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtxmax.Location = New System.Drawing.Point(209, 391)
        Me.txtxmax.Name = "txtxmax"
        Me.txtxmax.Size = New System.Drawing.Size(84, 20)
        Me.txtxmax.TabIndex = 34
        '
        'txtxmin
        '
        Me.txtxmin.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtxmin.Location = New System.Drawing.Point(78, 391)
        Me.txtxmin.Name = "txtxmin"
        Me.txtxmin.Size = New System.Drawing.Size(90, 20)
        Me.txtxmin.TabIndex = 33
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(174, 394)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(29, 13)
        Me.Label5.TabIndex = 32
        Me.Label5.Text = "max:"
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(55, 394)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(26, 13)
        Me.Label4.TabIndex = 31
        Me.Label4.Text = "min:"
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(14, 394)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(35, 13)
        Me.Label3.TabIndex = 30
        Me.Label3.Text = "X-axis"
        '
        'Button2
        '
        Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button2.Location = New System.Drawing.Point(616, 390)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(43, 23)
        Me.Button2.TabIndex = 41
        Me.Button2.Text = "ok"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.CheckBox2)
        Me.GroupBox2.Controls.Add(Me.Button4)
        Me.GroupBox2.Location = New System.Drawing.Point(410, 417)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(159, 40)
        Me.GroupBox2.TabIndex = 42
        Me.GroupBox2.TabStop = False
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Checked = True
        Me.CheckBox2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox2.Location = New System.Drawing.Point(6, 17)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(94, 17)
        Me.CheckBox2.TabIndex = 34
        Me.CheckBox2.Text = "Show function"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button4.Location = New System.Drawing.Point(106, 13)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(43, 23)
        Me.Button4.TabIndex = 33
        Me.Button4.Text = "ok"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'FormChartBinary
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(672, 466)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.txtymax)
        Me.Controls.Add(Me.txtymin)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtxmax)
        Me.Controls.Add(Me.txtxmin)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cmdAxis)
        Me.Controls.Add(Me.txtyaxis)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtxaxis)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.ChartGrafik)
        Me.Name = "FormChartBinary"
        Me.Text = "Binary"
        CType(Me.ChartGrafik, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents ChartGrafik As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents txtxaxis As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtyaxis As System.Windows.Forms.TextBox
    Friend WithEvents cmdAxis As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents rbbinary4 As System.Windows.Forms.RadioButton
    Friend WithEvents rbbinary3 As System.Windows.Forms.RadioButton
    Friend WithEvents rbbinary2 As System.Windows.Forms.RadioButton
    Friend WithEvents rbbinary1 As System.Windows.Forms.RadioButton
    Friend WithEvents txtymax As System.Windows.Forms.TextBox
    Friend WithEvents txtymin As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtxmax As System.Windows.Forms.TextBox
    Friend WithEvents txtxmin As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents Button4 As System.Windows.Forms.Button
End Class
