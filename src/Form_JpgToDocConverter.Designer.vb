<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_JpgToDocConverter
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_JpgToDocConverter))
        Me.TextBox_Log = New System.Windows.Forms.TextBox()
        Me.Label_Columns = New System.Windows.Forms.Label()
        Me.NumericUpDown_Resolution = New System.Windows.Forms.NumericUpDown()
        Me.Label_Resolution = New System.Windows.Forms.Label()
        Me.TextBox_Info = New System.Windows.Forms.TextBox()
        Me.Label_IngenieurbüroPrivetiaEllelor = New System.Windows.Forms.Label()
        Me.PictureBox_IngenieurbüroPrivetiaEllelor = New System.Windows.Forms.PictureBox()
        Me.PictureBox_Icon = New System.Windows.Forms.PictureBox()
        Me.NumericUpDown_Columns = New System.Windows.Forms.NumericUpDown()
        CType(Me.NumericUpDown_Resolution, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_IngenieurbüroPrivetiaEllelor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox_Icon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_Columns, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TextBox_Log
        '
        Me.TextBox_Log.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_Log.Location = New System.Drawing.Point(191, 12)
        Me.TextBox_Log.Multiline = True
        Me.TextBox_Log.Name = "TextBox_Log"
        Me.TextBox_Log.ReadOnly = True
        Me.TextBox_Log.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox_Log.Size = New System.Drawing.Size(421, 186)
        Me.TextBox_Log.TabIndex = 3
        Me.TextBox_Log.TabStop = False
        '
        'Label_Columns
        '
        Me.Label_Columns.AutoSize = True
        Me.Label_Columns.BackColor = System.Drawing.Color.White
        Me.Label_Columns.Location = New System.Drawing.Point(35, 208)
        Me.Label_Columns.Name = "Label_Columns"
        Me.Label_Columns.Size = New System.Drawing.Size(96, 13)
        Me.Label_Columns.TabIndex = 4
        Me.Label_Columns.Text = "Anzahl der Spalten"
        '
        'NumericUpDown_Resolution
        '
        Me.NumericUpDown_Resolution.DataBindings.Add(New System.Windows.Forms.Binding("Value", My.MySettings.Default, "NumericUpDown_Resolution", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.NumericUpDown_Resolution.Increment = New Decimal(New Integer() {50, 0, 0, 0})
        Me.NumericUpDown_Resolution.Location = New System.Drawing.Point(32, 232)
        Me.NumericUpDown_Resolution.Maximum = New Decimal(New Integer() {600, 0, 0, 0})
        Me.NumericUpDown_Resolution.Minimum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.NumericUpDown_Resolution.Name = "NumericUpDown_Resolution"
        Me.NumericUpDown_Resolution.Size = New System.Drawing.Size(140, 20)
        Me.NumericUpDown_Resolution.TabIndex = 2
        Me.NumericUpDown_Resolution.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDown_Resolution.Value = My.MySettings.Default.NumericUpDown_Resolution
        '
        'Label_Resolution
        '
        Me.Label_Resolution.AutoSize = True
        Me.Label_Resolution.BackColor = System.Drawing.Color.White
        Me.Label_Resolution.Location = New System.Drawing.Point(35, 234)
        Me.Label_Resolution.Name = "Label_Resolution"
        Me.Label_Resolution.Size = New System.Drawing.Size(86, 13)
        Me.Label_Resolution.TabIndex = 4
        Me.Label_Resolution.Text = "Auflösung in DPI"
        '
        'TextBox_Info
        '
        Me.TextBox_Info.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_Info.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox_Info.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox_Info.Location = New System.Drawing.Point(191, 205)
        Me.TextBox_Info.Multiline = True
        Me.TextBox_Info.Name = "TextBox_Info"
        Me.TextBox_Info.ReadOnly = True
        Me.TextBox_Info.Size = New System.Drawing.Size(264, 46)
        Me.TextBox_Info.TabIndex = 4
        Me.TextBox_Info.TabStop = False
        Me.TextBox_Info.Text = "1. Anzahl der Spalten und Auflösung einstellen" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2. Bilder per Drag" &
    " and Drop auf das Icon ziehen" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "3. Bilder werden automatisch in Word eingefügt"
        '
        'Label_IngenieurbüroPrivetiaEllelor
        '
        Me.Label_IngenieurbüroPrivetiaEllelor.AutoSize = True
        Me.Label_IngenieurbüroPrivetiaEllelor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label_IngenieurbüroPrivetiaEllelor.Font = New System.Drawing.Font("Century Gothic", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_IngenieurbüroPrivetiaEllelor.Location = New System.Drawing.Point(508, 205)
        Me.Label_IngenieurbüroPrivetiaEllelor.Name = "Label_IngenieurbüroPrivetiaEllelor"
        Me.Label_IngenieurbüroPrivetiaEllelor.Size = New System.Drawing.Size(110, 48)
        Me.Label_IngenieurbüroPrivetiaEllelor.TabIndex = 5
        Me.Label_IngenieurbüroPrivetiaEllelor.Text = "Beispielbüro" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Max Beispiel" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "beispiel" &
    "buero.example"
        '
        'PictureBox_IngenieurbüroPrivetiaEllelor
        '
        Me.PictureBox_IngenieurbüroPrivetiaEllelor.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox_IngenieurbüroPrivetiaEllelor.Image = My.Resources.Resources.Logo_Ingenieurbüro_Privetia_Ellelor
        Me.PictureBox_IngenieurbüroPrivetiaEllelor.Location = New System.Drawing.Point(465, 206)
        Me.PictureBox_IngenieurbüroPrivetiaEllelor.Name = "PictureBox_IngenieurbüroPrivetiaEllelor"
        Me.PictureBox_IngenieurbüroPrivetiaEllelor.Size = New System.Drawing.Size(41, 46)
        Me.PictureBox_IngenieurbüroPrivetiaEllelor.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox_IngenieurbüroPrivetiaEllelor.TabIndex = 6
        Me.PictureBox_IngenieurbüroPrivetiaEllelor.TabStop = False
        '
        'PictureBox_Icon
        '
        Me.PictureBox_Icon.Image = My.Resources.Resources.Icon256
        Me.PictureBox_Icon.Location = New System.Drawing.Point(-1, 12)
        Me.PictureBox_Icon.Name = "PictureBox_Icon"
        Me.PictureBox_Icon.Size = New System.Drawing.Size(186, 186)
        Me.PictureBox_Icon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox_Icon.TabIndex = 1
        Me.PictureBox_Icon.TabStop = False
        '
        'NumericUpDown_Columns
        '
        Me.NumericUpDown_Columns.DataBindings.Add(New System.Windows.Forms.Binding("Value", My.MySettings.Default, "NumericUpDown_Columns", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.NumericUpDown_Columns.Location = New System.Drawing.Point(32, 206)
        Me.NumericUpDown_Columns.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDown_Columns.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_Columns.Name = "NumericUpDown_Columns"
        Me.NumericUpDown_Columns.Size = New System.Drawing.Size(140, 20)
        Me.NumericUpDown_Columns.TabIndex = 1
        Me.NumericUpDown_Columns.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDown_Columns.Value = My.MySettings.Default.NumericUpDown_Columns
        '
        'Form_JpgToDocConverter
        '
        Me.AllowDrop = True
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(624, 261)
        Me.Controls.Add(Me.PictureBox_IngenieurbüroPrivetiaEllelor)
        Me.Controls.Add(Me.Label_IngenieurbüroPrivetiaEllelor)
        Me.Controls.Add(Me.Label_Resolution)
        Me.Controls.Add(Me.Label_Columns)
        Me.Controls.Add(Me.NumericUpDown_Resolution)
        Me.Controls.Add(Me.NumericUpDown_Columns)
        Me.Controls.Add(Me.TextBox_Info)
        Me.Controls.Add(Me.TextBox_Log)
        Me.Controls.Add(Me.PictureBox_Icon)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Form_JpgToDocConverter"
        Me.Text = "JPG to DOC Converter v1.0"
        CType(Me.NumericUpDown_Resolution, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_IngenieurbüroPrivetiaEllelor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox_Icon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_Columns, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox_Icon As PictureBox
    Friend WithEvents TextBox_Log As TextBox
    Friend WithEvents NumericUpDown_Columns As NumericUpDown
    Friend WithEvents Label_Columns As Label
    Friend WithEvents NumericUpDown_Resolution As NumericUpDown
    Friend WithEvents Label_Resolution As Label
    Friend WithEvents TextBox_Info As TextBox
    Friend WithEvents Label_IngenieurbüroPrivetiaEllelor As Label
    Friend WithEvents PictureBox_IngenieurbüroPrivetiaEllelor As PictureBox
End Class
