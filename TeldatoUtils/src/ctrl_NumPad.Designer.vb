<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctrl_NumPad
    Inherits DevExpress.XtraEditors.XtraUserControl

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.SimpleButton1 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton2 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton3 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton4 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton5 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton6 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton7 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton8 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton9 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton10 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton12 = New DevExpress.XtraEditors.SimpleButton()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.SimpleButton13 = New DevExpress.XtraEditors.SimpleButton()
        Me.SimpleButton11 = New DevExpress.XtraEditors.SimpleButton()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33334!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33334!))
        Me.TableLayoutPanel1.Controls.Add(Me.SimpleButton1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.SimpleButton2, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.SimpleButton3, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.SimpleButton4, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.SimpleButton5, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.SimpleButton6, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.SimpleButton7, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.SimpleButton8, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.SimpleButton9, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.SimpleButton10, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.SimpleButton12, 2, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 3)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(472, 352)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'SimpleButton1
        '
        Me.SimpleButton1.Appearance.BorderColor = System.Drawing.Color.DimGray
        Me.SimpleButton1.Appearance.Font = New System.Drawing.Font("Verdana", 26.0!)
        Me.SimpleButton1.Appearance.Options.UseBorderColor = True
        Me.SimpleButton1.Appearance.Options.UseFont = True
        Me.SimpleButton1.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.UltraFlat
        Me.SimpleButton1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SimpleButton1.Location = New System.Drawing.Point(4, 4)
        Me.SimpleButton1.Name = "SimpleButton1"
        Me.SimpleButton1.Size = New System.Drawing.Size(149, 80)
        Me.SimpleButton1.TabIndex = 0
        Me.SimpleButton1.Text = "1"
        '
        'SimpleButton2
        '
        Me.SimpleButton2.Appearance.BorderColor = System.Drawing.Color.DimGray
        Me.SimpleButton2.Appearance.Font = New System.Drawing.Font("Verdana", 26.0!)
        Me.SimpleButton2.Appearance.Options.UseBorderColor = True
        Me.SimpleButton2.Appearance.Options.UseFont = True
        Me.SimpleButton2.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.UltraFlat
        Me.SimpleButton2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SimpleButton2.Location = New System.Drawing.Point(160, 4)
        Me.SimpleButton2.Name = "SimpleButton2"
        Me.SimpleButton2.Size = New System.Drawing.Size(150, 80)
        Me.SimpleButton2.TabIndex = 1
        Me.SimpleButton2.Text = "2"
        '
        'SimpleButton3
        '
        Me.SimpleButton3.Appearance.BorderColor = System.Drawing.Color.DimGray
        Me.SimpleButton3.Appearance.Font = New System.Drawing.Font("Verdana", 26.0!)
        Me.SimpleButton3.Appearance.Options.UseBorderColor = True
        Me.SimpleButton3.Appearance.Options.UseFont = True
        Me.SimpleButton3.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.UltraFlat
        Me.SimpleButton3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SimpleButton3.Location = New System.Drawing.Point(317, 4)
        Me.SimpleButton3.Name = "SimpleButton3"
        Me.SimpleButton3.Size = New System.Drawing.Size(151, 80)
        Me.SimpleButton3.TabIndex = 2
        Me.SimpleButton3.Text = "3"
        '
        'SimpleButton4
        '
        Me.SimpleButton4.Appearance.BorderColor = System.Drawing.Color.DimGray
        Me.SimpleButton4.Appearance.Font = New System.Drawing.Font("Verdana", 26.0!)
        Me.SimpleButton4.Appearance.Options.UseBorderColor = True
        Me.SimpleButton4.Appearance.Options.UseFont = True
        Me.SimpleButton4.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.UltraFlat
        Me.SimpleButton4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SimpleButton4.Location = New System.Drawing.Point(4, 91)
        Me.SimpleButton4.Name = "SimpleButton4"
        Me.SimpleButton4.Size = New System.Drawing.Size(149, 80)
        Me.SimpleButton4.TabIndex = 3
        Me.SimpleButton4.Text = "4"
        '
        'SimpleButton5
        '
        Me.SimpleButton5.Appearance.BorderColor = System.Drawing.Color.DimGray
        Me.SimpleButton5.Appearance.Font = New System.Drawing.Font("Verdana", 26.0!)
        Me.SimpleButton5.Appearance.Options.UseBorderColor = True
        Me.SimpleButton5.Appearance.Options.UseFont = True
        Me.SimpleButton5.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.UltraFlat
        Me.SimpleButton5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SimpleButton5.Location = New System.Drawing.Point(160, 91)
        Me.SimpleButton5.Name = "SimpleButton5"
        Me.SimpleButton5.Size = New System.Drawing.Size(150, 80)
        Me.SimpleButton5.TabIndex = 4
        Me.SimpleButton5.Text = "5"
        '
        'SimpleButton6
        '
        Me.SimpleButton6.Appearance.BorderColor = System.Drawing.Color.DimGray
        Me.SimpleButton6.Appearance.Font = New System.Drawing.Font("Verdana", 26.0!)
        Me.SimpleButton6.Appearance.Options.UseBorderColor = True
        Me.SimpleButton6.Appearance.Options.UseFont = True
        Me.SimpleButton6.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.UltraFlat
        Me.SimpleButton6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SimpleButton6.Location = New System.Drawing.Point(317, 91)
        Me.SimpleButton6.Name = "SimpleButton6"
        Me.SimpleButton6.Size = New System.Drawing.Size(151, 80)
        Me.SimpleButton6.TabIndex = 5
        Me.SimpleButton6.Text = "6"
        '
        'SimpleButton7
        '
        Me.SimpleButton7.Appearance.BorderColor = System.Drawing.Color.DimGray
        Me.SimpleButton7.Appearance.Font = New System.Drawing.Font("Verdana", 26.0!)
        Me.SimpleButton7.Appearance.Options.UseBorderColor = True
        Me.SimpleButton7.Appearance.Options.UseFont = True
        Me.SimpleButton7.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.UltraFlat
        Me.SimpleButton7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SimpleButton7.Location = New System.Drawing.Point(4, 178)
        Me.SimpleButton7.Name = "SimpleButton7"
        Me.SimpleButton7.Size = New System.Drawing.Size(149, 80)
        Me.SimpleButton7.TabIndex = 6
        Me.SimpleButton7.Text = "7"
        '
        'SimpleButton8
        '
        Me.SimpleButton8.Appearance.BorderColor = System.Drawing.Color.DimGray
        Me.SimpleButton8.Appearance.Font = New System.Drawing.Font("Verdana", 26.0!)
        Me.SimpleButton8.Appearance.Options.UseBorderColor = True
        Me.SimpleButton8.Appearance.Options.UseFont = True
        Me.SimpleButton8.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.UltraFlat
        Me.SimpleButton8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SimpleButton8.Location = New System.Drawing.Point(160, 178)
        Me.SimpleButton8.Name = "SimpleButton8"
        Me.SimpleButton8.Size = New System.Drawing.Size(150, 80)
        Me.SimpleButton8.TabIndex = 7
        Me.SimpleButton8.Text = "8"
        '
        'SimpleButton9
        '
        Me.SimpleButton9.Appearance.BorderColor = System.Drawing.Color.DimGray
        Me.SimpleButton9.Appearance.Font = New System.Drawing.Font("Verdana", 26.0!)
        Me.SimpleButton9.Appearance.Options.UseBorderColor = True
        Me.SimpleButton9.Appearance.Options.UseFont = True
        Me.SimpleButton9.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.UltraFlat
        Me.SimpleButton9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SimpleButton9.Location = New System.Drawing.Point(317, 178)
        Me.SimpleButton9.Name = "SimpleButton9"
        Me.SimpleButton9.Size = New System.Drawing.Size(151, 80)
        Me.SimpleButton9.TabIndex = 8
        Me.SimpleButton9.Text = "9"
        '
        'SimpleButton10
        '
        Me.SimpleButton10.Appearance.BorderColor = System.Drawing.Color.DimGray
        Me.SimpleButton10.Appearance.Font = New System.Drawing.Font("Verdana", 26.0!)
        Me.SimpleButton10.Appearance.Options.UseBorderColor = True
        Me.SimpleButton10.Appearance.Options.UseFont = True
        Me.SimpleButton10.ButtonStyle = DevExpress.XtraEditors.Controls.BorderStyles.UltraFlat
        Me.SimpleButton10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SimpleButton10.Location = New System.Drawing.Point(160, 265)
        Me.SimpleButton10.Name = "SimpleButton10"
        Me.SimpleButton10.Size = New System.Drawing.Size(150, 83)
        Me.SimpleButton10.TabIndex = 9
        Me.SimpleButton10.Text = "0"
        '
        'SimpleButton12
        '
        Me.SimpleButton12.Appearance.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SimpleButton12.Appearance.Options.UseFont = True
        Me.SimpleButton12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SimpleButton12.Location = New System.Drawing.Point(317, 265)
        Me.SimpleButton12.Name = "SimpleButton12"
        Me.SimpleButton12.Size = New System.Drawing.Size(151, 83)
        Me.SimpleButton12.TabIndex = 11
        Me.SimpleButton12.Text = "OK"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.SimpleButton13, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.SimpleButton11, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(4, 265)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(149, 83)
        Me.TableLayoutPanel2.TabIndex = 12
        '
        'SimpleButton13
        '
        Me.SimpleButton13.Appearance.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SimpleButton13.Appearance.Options.UseFont = True
        Me.SimpleButton13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SimpleButton13.Location = New System.Drawing.Point(77, 3)
        Me.SimpleButton13.Name = "SimpleButton13"
        Me.SimpleButton13.Size = New System.Drawing.Size(69, 77)
        Me.SimpleButton13.TabIndex = 1
        Me.SimpleButton13.Text = "-"
        '
        'SimpleButton11
        '
        Me.SimpleButton11.Appearance.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SimpleButton11.Appearance.Options.UseFont = True
        Me.SimpleButton11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SimpleButton11.Location = New System.Drawing.Point(3, 3)
        Me.SimpleButton11.Name = "SimpleButton11"
        Me.SimpleButton11.Size = New System.Drawing.Size(68, 77)
        Me.SimpleButton11.TabIndex = 10
        Me.SimpleButton11.Text = "Del"
        '
        'ctrl_NumPad
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "ctrl_NumPad"
        Me.Size = New System.Drawing.Size(472, 352)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents SimpleButton1 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton2 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton3 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton4 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton5 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton6 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton7 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton8 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton9 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton10 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton11 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents SimpleButton12 As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents SimpleButton13 As DevExpress.XtraEditors.SimpleButton

End Class
