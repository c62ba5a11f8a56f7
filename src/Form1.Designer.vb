<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits JK_Bibliotekax_3_5.Form_Pusta

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.DGV_Kolumny = New System.Windows.Forms.DataGridView()
        Me.DGV_Kolumny_Check = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DGV_Kolumny_Kolumna = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TextBox_Szukaj2 = New System.Windows.Forms.TextBox()
        Me.Button_Filtruj2 = New System.Windows.Forms.Button()
        Me.Button_FiltrujKasuj2 = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Button_tabele_z_kontrola = New System.Windows.Forms.Button()
        Me.DGV_Tabele = New System.Windows.Forms.DataGridView()
        Me.DGV_Tabele_Check = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DGV_Tabele_Tabela = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TextBox_Szukaj1 = New System.Windows.Forms.TextBox()
        Me.Button_Filtruj1 = New System.Windows.Forms.Button()
        Me.Button_FiltrujKasuj1 = New System.Windows.Forms.Button()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.DateTimePicker_Do = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePicker_Od = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox_Szukaj3 = New System.Windows.Forms.TextBox()
        Me.Button_Filtruj3 = New System.Windows.Forms.Button()
        Me.Button_FiltrujKasuj3 = New System.Windows.Forms.Button()
        Me.DGV_Zapisy = New System.Windows.Forms.DataGridView()
        Me.DGV_Zapisy_Data = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.JK_OPT_Trigger_Wartosci_Kolumna = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_Zapisy_Operator = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_Zapisy_Wold = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_Zapisy_Wnew = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DGV_Zapisy_ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Button_Generuj = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Button_kolumy_z_kontrola = New System.Windows.Forms.Button()
        Me.Button_kopiuj_do_schowka = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.DGV_Kolumny, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.DGV_Tabele, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        CType(Me.DGV_Zapisy, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_Form_Opcje
        '
        Me._Form_Opcje.Location = New System.Drawing.Point(88, 88)
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Panel2, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel3, 0, 1)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(12, 12)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 70.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1034, 482)
        Me.TableLayoutPanel1.TabIndex = 16
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Button_kolumy_z_kontrola)
        Me.Panel2.Controls.Add(Me.DGV_Kolumny)
        Me.Panel2.Controls.Add(Me.TextBox_Szukaj2)
        Me.Panel2.Controls.Add(Me.Button_Filtruj2)
        Me.Panel2.Controls.Add(Me.Button_FiltrujKasuj2)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(520, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(511, 138)
        Me.Panel2.TabIndex = 88
        '
        'DGV_Kolumny
        '
        Me.DGV_Kolumny.AccessibleName = ""
        Me.DGV_Kolumny.AllowUserToAddRows = False
        Me.DGV_Kolumny.AllowUserToDeleteRows = False
        Me.DGV_Kolumny.AllowUserToResizeRows = False
        Me.DGV_Kolumny.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DGV_Kolumny.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        Me.DGV_Kolumny.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DGV_Kolumny.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.Orange
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_Kolumny.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DGV_Kolumny.ColumnHeadersHeight = 35
        Me.DGV_Kolumny.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DGV_Kolumny_Check, Me.DGV_Kolumny_Kolumna})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV_Kolumny.DefaultCellStyle = DataGridViewCellStyle2
        Me.DGV_Kolumny.EnableHeadersVisualStyles = False
        Me.DGV_Kolumny.GridColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DGV_Kolumny.Location = New System.Drawing.Point(1, 3)
        Me.DGV_Kolumny.Margin = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.DGV_Kolumny.MultiSelect = False
        Me.DGV_Kolumny.Name = "DGV_Kolumny"
        Me.DGV_Kolumny.ReadOnly = True
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_Kolumny.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.DGV_Kolumny.RowHeadersVisible = False
        Me.DGV_Kolumny.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.Color.Black
        Me.DGV_Kolumny.RowsDefaultCellStyle = DataGridViewCellStyle4
        Me.DGV_Kolumny.RowTemplate.Height = 18
        Me.DGV_Kolumny.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGV_Kolumny.Size = New System.Drawing.Size(510, 107)
        Me.DGV_Kolumny.TabIndex = 103
        '
        'DGV_Kolumny_Check
        '
        Me.DGV_Kolumny_Check.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.DGV_Kolumny_Check.DataPropertyName = "Expr1"
        Me.DGV_Kolumny_Check.HeaderText = ""
        Me.DGV_Kolumny_Check.Name = "DGV_Kolumny_Check"
        Me.DGV_Kolumny_Check.ReadOnly = True
        Me.DGV_Kolumny_Check.Width = 5
        '
        'DGV_Kolumny_Kolumna
        '
        Me.DGV_Kolumny_Kolumna.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DGV_Kolumny_Kolumna.DataPropertyName = "COLUMN_NAME"
        Me.DGV_Kolumny_Kolumna.HeaderText = "Kolumna"
        Me.DGV_Kolumny_Kolumna.Name = "DGV_Kolumny_Kolumna"
        Me.DGV_Kolumny_Kolumna.ReadOnly = True
        '
        'TextBox_Szukaj2
        '
        Me.TextBox_Szukaj2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_Szukaj2.Location = New System.Drawing.Point(3, 116)
        Me.TextBox_Szukaj2.Margin = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.TextBox_Szukaj2.Name = "TextBox_Szukaj2"
        Me.TextBox_Szukaj2.Size = New System.Drawing.Size(249, 20)
        Me.TextBox_Szukaj2.TabIndex = 96
        '
        'Button_Filtruj2
        '
        Me.Button_Filtruj2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Filtruj2.BackgroundImage = CType(resources.GetObject("Button_Filtruj2.BackgroundImage"), System.Drawing.Image)
        Me.Button_Filtruj2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Filtruj2.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.Button_Filtruj2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_Filtruj2.Image = CType(resources.GetObject("Button_Filtruj2.Image"), System.Drawing.Image)
        Me.Button_Filtruj2.Location = New System.Drawing.Point(255, 112)
        Me.Button_Filtruj2.Margin = New System.Windows.Forms.Padding(3, 3, 0, 0)
        Me.Button_Filtruj2.Name = "Button_Filtruj2"
        Me.Button_Filtruj2.Size = New System.Drawing.Size(66, 24)
        Me.Button_Filtruj2.TabIndex = 95
        Me.Button_Filtruj2.Text = "Filtruj"
        Me.Button_Filtruj2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Filtruj2.UseVisualStyleBackColor = True
        '
        'Button_FiltrujKasuj2
        '
        Me.Button_FiltrujKasuj2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_FiltrujKasuj2.BackgroundImage = CType(resources.GetObject("Button_FiltrujKasuj2.BackgroundImage"), System.Drawing.Image)
        Me.Button_FiltrujKasuj2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_FiltrujKasuj2.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.Button_FiltrujKasuj2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_FiltrujKasuj2.Image = CType(resources.GetObject("Button_FiltrujKasuj2.Image"), System.Drawing.Image)
        Me.Button_FiltrujKasuj2.Location = New System.Drawing.Point(324, 112)
        Me.Button_FiltrujKasuj2.Margin = New System.Windows.Forms.Padding(3, 3, 0, 0)
        Me.Button_FiltrujKasuj2.Name = "Button_FiltrujKasuj2"
        Me.Button_FiltrujKasuj2.Size = New System.Drawing.Size(85, 24)
        Me.Button_FiltrujKasuj2.TabIndex = 94
        Me.Button_FiltrujKasuj2.Text = "Kasuj filtr"
        Me.Button_FiltrujKasuj2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_FiltrujKasuj2.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Button_tabele_z_kontrola)
        Me.Panel1.Controls.Add(Me.DGV_Tabele)
        Me.Panel1.Controls.Add(Me.TextBox_Szukaj1)
        Me.Panel1.Controls.Add(Me.Button_Filtruj1)
        Me.Panel1.Controls.Add(Me.Button_FiltrujKasuj1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(511, 138)
        Me.Panel1.TabIndex = 88
        '
        'Button_tabele_z_kontrola
        '
        Me.Button_tabele_z_kontrola.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_tabele_z_kontrola.BackgroundImage = CType(resources.GetObject("Button_tabele_z_kontrola.BackgroundImage"), System.Drawing.Image)
        Me.Button_tabele_z_kontrola.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_tabele_z_kontrola.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.Button_tabele_z_kontrola.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_tabele_z_kontrola.Image = CType(resources.GetObject("Button_tabele_z_kontrola.Image"), System.Drawing.Image)
        Me.Button_tabele_z_kontrola.Location = New System.Drawing.Point(412, 112)
        Me.Button_tabele_z_kontrola.Margin = New System.Windows.Forms.Padding(3, 3, 0, 0)
        Me.Button_tabele_z_kontrola.Name = "Button_tabele_z_kontrola"
        Me.Button_tabele_z_kontrola.Size = New System.Drawing.Size(99, 24)
        Me.Button_tabele_z_kontrola.TabIndex = 103
        Me.Button_tabele_z_kontrola.Text = "z kontrolą"
        Me.Button_tabele_z_kontrola.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_tabele_z_kontrola.UseVisualStyleBackColor = True
        '
        'DGV_Tabele
        '
        Me.DGV_Tabele.AccessibleName = ""
        Me.DGV_Tabele.AllowUserToAddRows = False
        Me.DGV_Tabele.AllowUserToDeleteRows = False
        Me.DGV_Tabele.AllowUserToResizeRows = False
        Me.DGV_Tabele.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DGV_Tabele.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        Me.DGV_Tabele.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DGV_Tabele.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.Color.Orange
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_Tabele.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.DGV_Tabele.ColumnHeadersHeight = 35
        Me.DGV_Tabele.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DGV_Tabele_Check, Me.DGV_Tabele_Tabela})
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV_Tabele.DefaultCellStyle = DataGridViewCellStyle6
        Me.DGV_Tabele.EnableHeadersVisualStyles = False
        Me.DGV_Tabele.GridColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DGV_Tabele.Location = New System.Drawing.Point(0, 3)
        Me.DGV_Tabele.Margin = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.DGV_Tabele.MultiSelect = False
        Me.DGV_Tabele.Name = "DGV_Tabele"
        Me.DGV_Tabele.ReadOnly = True
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_Tabele.RowHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.DGV_Tabele.RowHeadersVisible = False
        Me.DGV_Tabele.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.Color.Black
        Me.DGV_Tabele.RowsDefaultCellStyle = DataGridViewCellStyle8
        Me.DGV_Tabele.RowTemplate.Height = 18
        Me.DGV_Tabele.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGV_Tabele.Size = New System.Drawing.Size(511, 107)
        Me.DGV_Tabele.TabIndex = 102
        '
        'DGV_Tabele_Check
        '
        Me.DGV_Tabele_Check.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.DGV_Tabele_Check.DataPropertyName = "Expr1"
        Me.DGV_Tabele_Check.HeaderText = ""
        Me.DGV_Tabele_Check.Name = "DGV_Tabele_Check"
        Me.DGV_Tabele_Check.ReadOnly = True
        Me.DGV_Tabele_Check.Width = 5
        '
        'DGV_Tabele_Tabela
        '
        Me.DGV_Tabele_Tabela.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DGV_Tabele_Tabela.DataPropertyName = "TABLE_NAME"
        Me.DGV_Tabele_Tabela.HeaderText = "Tabela"
        Me.DGV_Tabele_Tabela.Name = "DGV_Tabele_Tabela"
        Me.DGV_Tabele_Tabela.ReadOnly = True
        '
        'TextBox_Szukaj1
        '
        Me.TextBox_Szukaj1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_Szukaj1.Location = New System.Drawing.Point(0, 114)
        Me.TextBox_Szukaj1.Margin = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.TextBox_Szukaj1.Name = "TextBox_Szukaj1"
        Me.TextBox_Szukaj1.Size = New System.Drawing.Size(252, 20)
        Me.TextBox_Szukaj1.TabIndex = 99
        '
        'Button_Filtruj1
        '
        Me.Button_Filtruj1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Filtruj1.BackgroundImage = CType(resources.GetObject("Button_Filtruj1.BackgroundImage"), System.Drawing.Image)
        Me.Button_Filtruj1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Filtruj1.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.Button_Filtruj1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_Filtruj1.Image = CType(resources.GetObject("Button_Filtruj1.Image"), System.Drawing.Image)
        Me.Button_Filtruj1.Location = New System.Drawing.Point(255, 112)
        Me.Button_Filtruj1.Margin = New System.Windows.Forms.Padding(3, 3, 0, 0)
        Me.Button_Filtruj1.Name = "Button_Filtruj1"
        Me.Button_Filtruj1.Size = New System.Drawing.Size(66, 24)
        Me.Button_Filtruj1.TabIndex = 98
        Me.Button_Filtruj1.Text = "Filtruj"
        Me.Button_Filtruj1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Filtruj1.UseVisualStyleBackColor = True
        '
        'Button_FiltrujKasuj1
        '
        Me.Button_FiltrujKasuj1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_FiltrujKasuj1.BackgroundImage = CType(resources.GetObject("Button_FiltrujKasuj1.BackgroundImage"), System.Drawing.Image)
        Me.Button_FiltrujKasuj1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_FiltrujKasuj1.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.Button_FiltrujKasuj1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_FiltrujKasuj1.Image = CType(resources.GetObject("Button_FiltrujKasuj1.Image"), System.Drawing.Image)
        Me.Button_FiltrujKasuj1.Location = New System.Drawing.Point(324, 112)
        Me.Button_FiltrujKasuj1.Margin = New System.Windows.Forms.Padding(3, 3, 0, 0)
        Me.Button_FiltrujKasuj1.Name = "Button_FiltrujKasuj1"
        Me.Button_FiltrujKasuj1.Size = New System.Drawing.Size(85, 24)
        Me.Button_FiltrujKasuj1.TabIndex = 97
        Me.Button_FiltrujKasuj1.Text = "Kasuj filtr"
        Me.Button_FiltrujKasuj1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_FiltrujKasuj1.UseVisualStyleBackColor = True
        '
        'Panel3
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.Panel3, 2)
        Me.Panel3.Controls.Add(Me.Button_kopiuj_do_schowka)
        Me.Panel3.Controls.Add(Me.RadioButton2)
        Me.Panel3.Controls.Add(Me.RadioButton1)
        Me.Panel3.Controls.Add(Me.GroupBox1)
        Me.Panel3.Controls.Add(Me.Label5)
        Me.Panel3.Controls.Add(Me.Label4)
        Me.Panel3.Controls.Add(Me.DateTimePicker_Do)
        Me.Panel3.Controls.Add(Me.DateTimePicker_Od)
        Me.Panel3.Controls.Add(Me.Label1)
        Me.Panel3.Controls.Add(Me.TextBox_Szukaj3)
        Me.Panel3.Controls.Add(Me.Button_Filtruj3)
        Me.Panel3.Controls.Add(Me.Button_FiltrujKasuj3)
        Me.Panel3.Controls.Add(Me.DGV_Zapisy)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(3, 147)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1028, 332)
        Me.Panel3.TabIndex = 81
        '
        'RadioButton2
        '
        Me.RadioButton2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Checked = True
        Me.RadioButton2.Location = New System.Drawing.Point(412, 312)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(80, 17)
        Me.RadioButton2.TabIndex = 101
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = "Cała tabela"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Location = New System.Drawing.Point(295, 312)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(111, 17)
        Me.RadioButton1.TabIndex = 100
        Me.RadioButton1.Text = "Wybrana kolumna"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1028, 10)
        Me.GroupBox1.TabIndex = 99
        Me.GroupBox1.TabStop = False
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(148, 313)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(19, 13)
        Me.Label5.TabIndex = 98
        Me.Label5.Text = "do"
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(3, 313)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(45, 13)
        Me.Label4.TabIndex = 97
        Me.Label4.Text = "Data od"
        '
        'DateTimePicker_Do
        '
        Me.DateTimePicker_Do.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.DateTimePicker_Do.CustomFormat = "yyyy-MM-dd"
        Me.DateTimePicker_Do.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker_Do.Location = New System.Drawing.Point(173, 310)
        Me.DateTimePicker_Do.Name = "DateTimePicker_Do"
        Me.DateTimePicker_Do.Size = New System.Drawing.Size(88, 20)
        Me.DateTimePicker_Do.TabIndex = 96
        '
        'DateTimePicker_Od
        '
        Me.DateTimePicker_Od.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.DateTimePicker_Od.CustomFormat = "yyyy-MM-dd"
        Me.DateTimePicker_Od.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker_Od.Location = New System.Drawing.Point(54, 310)
        Me.DateTimePicker_Od.Name = "DateTimePicker_Od"
        Me.DateTimePicker_Od.Size = New System.Drawing.Size(88, 20)
        Me.DateTimePicker_Od.TabIndex = 95
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(78, 13)
        Me.Label1.TabIndex = 94
        Me.Label1.Text = "Przegląd zmian"
        '
        'TextBox_Szukaj3
        '
        Me.TextBox_Szukaj3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_Szukaj3.Location = New System.Drawing.Point(675, 310)
        Me.TextBox_Szukaj3.Margin = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.TextBox_Szukaj3.Name = "TextBox_Szukaj3"
        Me.TextBox_Szukaj3.Size = New System.Drawing.Size(196, 20)
        Me.TextBox_Szukaj3.TabIndex = 93
        '
        'Button_Filtruj3
        '
        Me.Button_Filtruj3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Filtruj3.BackgroundImage = CType(resources.GetObject("Button_Filtruj3.BackgroundImage"), System.Drawing.Image)
        Me.Button_Filtruj3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Filtruj3.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.Button_Filtruj3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_Filtruj3.Image = CType(resources.GetObject("Button_Filtruj3.Image"), System.Drawing.Image)
        Me.Button_Filtruj3.Location = New System.Drawing.Point(874, 308)
        Me.Button_Filtruj3.Margin = New System.Windows.Forms.Padding(3, 3, 0, 0)
        Me.Button_Filtruj3.Name = "Button_Filtruj3"
        Me.Button_Filtruj3.Size = New System.Drawing.Size(66, 24)
        Me.Button_Filtruj3.TabIndex = 92
        Me.Button_Filtruj3.Text = "Filtruj"
        Me.Button_Filtruj3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Filtruj3.UseVisualStyleBackColor = True
        '
        'Button_FiltrujKasuj3
        '
        Me.Button_FiltrujKasuj3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_FiltrujKasuj3.BackgroundImage = CType(resources.GetObject("Button_FiltrujKasuj3.BackgroundImage"), System.Drawing.Image)
        Me.Button_FiltrujKasuj3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_FiltrujKasuj3.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.Button_FiltrujKasuj3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_FiltrujKasuj3.Image = CType(resources.GetObject("Button_FiltrujKasuj3.Image"), System.Drawing.Image)
        Me.Button_FiltrujKasuj3.Location = New System.Drawing.Point(943, 308)
        Me.Button_FiltrujKasuj3.Margin = New System.Windows.Forms.Padding(3, 3, 0, 0)
        Me.Button_FiltrujKasuj3.Name = "Button_FiltrujKasuj3"
        Me.Button_FiltrujKasuj3.Size = New System.Drawing.Size(85, 24)
        Me.Button_FiltrujKasuj3.TabIndex = 91
        Me.Button_FiltrujKasuj3.Text = "Kasuj filtr"
        Me.Button_FiltrujKasuj3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_FiltrujKasuj3.UseVisualStyleBackColor = True
        '
        'DGV_Zapisy
        '
        Me.DGV_Zapisy.AccessibleName = ""
        Me.DGV_Zapisy.AllowUserToAddRows = False
        Me.DGV_Zapisy.AllowUserToDeleteRows = False
        Me.DGV_Zapisy.AllowUserToResizeRows = False
        Me.DGV_Zapisy.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DGV_Zapisy.BackgroundColor = System.Drawing.SystemColors.ControlLightLight
        Me.DGV_Zapisy.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DGV_Zapisy.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.Color.Orange
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_Zapisy.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle9
        Me.DGV_Zapisy.ColumnHeadersHeight = 35
        Me.DGV_Zapisy.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DGV_Zapisy_Data, Me.JK_OPT_Trigger_Wartosci_Kolumna, Me.DGV_Zapisy_Operator, Me.DGV_Zapisy_Wold, Me.DGV_Zapisy_Wnew, Me.Column1, Me.DGV_Zapisy_ID})
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV_Zapisy.DefaultCellStyle = DataGridViewCellStyle10
        Me.DGV_Zapisy.EnableHeadersVisualStyles = False
        Me.DGV_Zapisy.GridColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DGV_Zapisy.Location = New System.Drawing.Point(0, 32)
        Me.DGV_Zapisy.Margin = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me.DGV_Zapisy.MultiSelect = False
        Me.DGV_Zapisy.Name = "DGV_Zapisy"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGV_Zapisy.RowHeadersDefaultCellStyle = DataGridViewCellStyle11
        Me.DGV_Zapisy.RowHeadersVisible = False
        Me.DGV_Zapisy.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.Color.Black
        Me.DGV_Zapisy.RowsDefaultCellStyle = DataGridViewCellStyle12
        Me.DGV_Zapisy.RowTemplate.Height = 18
        Me.DGV_Zapisy.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DGV_Zapisy.Size = New System.Drawing.Size(1028, 273)
        Me.DGV_Zapisy.TabIndex = 79
        '
        'DGV_Zapisy_Data
        '
        Me.DGV_Zapisy_Data.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.DGV_Zapisy_Data.DataPropertyName = "JK_OPT_Trigger_Wartosci_Data"
        Me.DGV_Zapisy_Data.HeaderText = "Data i godzina"
        Me.DGV_Zapisy_Data.Name = "DGV_Zapisy_Data"
        Me.DGV_Zapisy_Data.ReadOnly = True
        Me.DGV_Zapisy_Data.Width = 104
        '
        'JK_OPT_Trigger_Wartosci_Kolumna
        '
        Me.JK_OPT_Trigger_Wartosci_Kolumna.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.JK_OPT_Trigger_Wartosci_Kolumna.DataPropertyName = "JK_OPT_Trigger_Wartosci_Kolumna"
        Me.JK_OPT_Trigger_Wartosci_Kolumna.HeaderText = "Kolumna"
        Me.JK_OPT_Trigger_Wartosci_Kolumna.Name = "JK_OPT_Trigger_Wartosci_Kolumna"
        Me.JK_OPT_Trigger_Wartosci_Kolumna.Width = 79
        '
        'DGV_Zapisy_Operator
        '
        Me.DGV_Zapisy_Operator.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.DisplayedCells
        Me.DGV_Zapisy_Operator.DataPropertyName = "JK_OPT_Trigger_Wartosci_Operator"
        Me.DGV_Zapisy_Operator.HeaderText = "Operator"
        Me.DGV_Zapisy_Operator.Name = "DGV_Zapisy_Operator"
        Me.DGV_Zapisy_Operator.ReadOnly = True
        Me.DGV_Zapisy_Operator.Width = 80
        '
        'DGV_Zapisy_Wold
        '
        Me.DGV_Zapisy_Wold.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DGV_Zapisy_Wold.DataPropertyName = "JK_OPT_Trigger_Wartosci_Wold"
        Me.DGV_Zapisy_Wold.HeaderText = "Wartość pierwotna"
        Me.DGV_Zapisy_Wold.Name = "DGV_Zapisy_Wold"
        Me.DGV_Zapisy_Wold.ReadOnly = True
        '
        'DGV_Zapisy_Wnew
        '
        Me.DGV_Zapisy_Wnew.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DGV_Zapisy_Wnew.DataPropertyName = "JK_OPT_Trigger_Wartosci_Wnew"
        Me.DGV_Zapisy_Wnew.HeaderText = "Wartość po zmianie"
        Me.DGV_Zapisy_Wnew.Name = "DGV_Zapisy_Wnew"
        Me.DGV_Zapisy_Wnew.ReadOnly = True
        '
        'Column1
        '
        Me.Column1.DataPropertyName = "JK_OPT_Trigger_Wartosci_rowID"
        Me.Column1.HeaderText = "rowID"
        Me.Column1.Name = "Column1"
        '
        'DGV_Zapisy_ID
        '
        Me.DGV_Zapisy_ID.DataPropertyName = "JK_OPT_Trigger_Wartosci_ID"
        Me.DGV_Zapisy_ID.HeaderText = "ID"
        Me.DGV_Zapisy_ID.Name = "DGV_Zapisy_ID"
        Me.DGV_Zapisy_ID.ReadOnly = True
        Me.DGV_Zapisy_ID.Visible = False
        '
        'Button_Generuj
        '
        Me.Button_Generuj.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Generuj.BackgroundImage = CType(resources.GetObject("Button_Generuj.BackgroundImage"), System.Drawing.Image)
        Me.Button_Generuj.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_Generuj.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.Button_Generuj.Image = CType(resources.GetObject("Button_Generuj.Image"), System.Drawing.Image)
        Me.Button_Generuj.Location = New System.Drawing.Point(864, 509)
        Me.Button_Generuj.Name = "Button_Generuj"
        Me.Button_Generuj.Size = New System.Drawing.Size(182, 40)
        Me.Button_Generuj.TabIndex = 86
        Me.Button_Generuj.Text = "Generuj polecenia kontroli"
        Me.Button_Generuj.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_Generuj.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Location = New System.Drawing.Point(15, 493)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(1031, 10)
        Me.GroupBox2.TabIndex = 100
        Me.GroupBox2.TabStop = False
        '
        'Button_kolumy_z_kontrola
        '
        Me.Button_kolumy_z_kontrola.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_kolumy_z_kontrola.BackgroundImage = CType(resources.GetObject("Button_kolumy_z_kontrola.BackgroundImage"), System.Drawing.Image)
        Me.Button_kolumy_z_kontrola.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_kolumy_z_kontrola.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.Button_kolumy_z_kontrola.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_kolumy_z_kontrola.Image = CType(resources.GetObject("Button_kolumy_z_kontrola.Image"), System.Drawing.Image)
        Me.Button_kolumy_z_kontrola.Location = New System.Drawing.Point(412, 113)
        Me.Button_kolumy_z_kontrola.Margin = New System.Windows.Forms.Padding(3, 3, 0, 0)
        Me.Button_kolumy_z_kontrola.Name = "Button_kolumy_z_kontrola"
        Me.Button_kolumy_z_kontrola.Size = New System.Drawing.Size(99, 24)
        Me.Button_kolumy_z_kontrola.TabIndex = 104
        Me.Button_kolumy_z_kontrola.Text = "z kontrolą"
        Me.Button_kolumy_z_kontrola.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_kolumy_z_kontrola.UseVisualStyleBackColor = True
        '
        'Button_kopiuj_do_schowka
        '
        Me.Button_kopiuj_do_schowka.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button_kopiuj_do_schowka.BackgroundImage = CType(resources.GetObject("Button_kopiuj_do_schowka.BackgroundImage"), System.Drawing.Image)
        Me.Button_kopiuj_do_schowka.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button_kopiuj_do_schowka.FlatAppearance.BorderColor = System.Drawing.Color.Blue
        Me.Button_kopiuj_do_schowka.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_kopiuj_do_schowka.Location = New System.Drawing.Point(508, 308)
        Me.Button_kopiuj_do_schowka.Margin = New System.Windows.Forms.Padding(3, 3, 0, 0)
        Me.Button_kopiuj_do_schowka.Name = "Button_kopiuj_do_schowka"
        Me.Button_kopiuj_do_schowka.Size = New System.Drawing.Size(151, 24)
        Me.Button_kopiuj_do_schowka.TabIndex = 102
        Me.Button_kopiuj_do_schowka.Text = "Kopiuj do schowka"
        Me.Button_kopiuj_do_schowka.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button_kopiuj_do_schowka.UseVisualStyleBackColor = True
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1058, 581)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Button_Generuj)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(1066, 608)
        Me.Name = "Form1"
        Me.Text = "JK_OPT_Trigger"
        Me.Controls.SetChildIndex(Me.TableLayoutPanel1, 0)
        Me.Controls.SetChildIndex(Me.Button_Generuj, 0)
        Me.Controls.SetChildIndex(Me.GroupBox2, 0)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.DGV_Kolumny, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.DGV_Tabele, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.DGV_Zapisy, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents TextBox_Szukaj3 As System.Windows.Forms.TextBox
    Public WithEvents Button_Filtruj3 As System.Windows.Forms.Button
    Public WithEvents Button_FiltrujKasuj3 As System.Windows.Forms.Button
    Public WithEvents DGV_Zapisy As System.Windows.Forms.DataGridView
    Public WithEvents Button_Generuj As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents DateTimePicker_Do As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePicker_Od As System.Windows.Forms.DateTimePicker
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Public WithEvents DGV_Tabele As System.Windows.Forms.DataGridView
    Public WithEvents DGV_Kolumny As System.Windows.Forms.DataGridView
    Friend WithEvents DGV_Kolumny_Check As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DGV_Kolumny_Kolumna As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_Tabele_Check As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DGV_Tabele_Tabela As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TextBox_Szukaj2 As System.Windows.Forms.TextBox
    Public WithEvents Button_Filtruj2 As System.Windows.Forms.Button
    Public WithEvents Button_FiltrujKasuj2 As System.Windows.Forms.Button
    Friend WithEvents TextBox_Szukaj1 As System.Windows.Forms.TextBox
    Public WithEvents Button_Filtruj1 As System.Windows.Forms.Button
    Public WithEvents Button_FiltrujKasuj1 As System.Windows.Forms.Button
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents DGV_Zapisy_Data As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents JK_OPT_Trigger_Wartosci_Kolumna As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_Zapisy_Operator As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_Zapisy_Wold As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_Zapisy_Wnew As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DGV_Zapisy_ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents Button_tabele_z_kontrola As System.Windows.Forms.Button
    Public WithEvents Button_kolumy_z_kontrola As System.Windows.Forms.Button
    Public WithEvents Button_kopiuj_do_schowka As System.Windows.Forms.Button

End Class
