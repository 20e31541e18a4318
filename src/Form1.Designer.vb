Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents Query_ButtonGo As System.Windows.Forms.Button
    Friend WithEvents Query_CommandText As System.Windows.Forms.TextBox
    Friend WithEvents Query_ConnectionString As System.Windows.Forms.TextBox
    Friend WithEvents tabStrip As System.Windows.Forms.TabControl
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.tabStrip = New System.Windows.Forms.TabControl()
        Me.tabQuery = New System.Windows.Forms.TabPage()
        Me.Query_SaveToFile = New System.Windows.Forms.CheckBox()
        Me.Query_DataGrid = New System.Windows.Forms.DataGrid()
        Me.Query_ButtonGo = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Query_CommandText = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Query_ConnectionString = New System.Windows.Forms.TextBox()
        Me.tabXPath = New System.Windows.Forms.TabPage()
        Me.QueryXPath_SaveToFile = New System.Windows.Forms.CheckBox()
        Me.QueryXPath_DataGrid = New System.Windows.Forms.DataGrid()
        Me.QueryXPath_ButtonGo = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.QueryXPath_CommandText = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.QueryXPath_ConnectionString = New System.Windows.Forms.TextBox()
        Me.tabClientSide = New System.Windows.Forms.TabPage()
        Me.ClientSide_SaveToFile = New System.Windows.Forms.CheckBox()
        Me.ClientSide_DataGrid = New System.Windows.Forms.DataGrid()
        Me.ClientSide_ButtonGo = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ClientSide_CustomersList = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.appStatusBar = New System.Windows.Forms.StatusBar()
        Me.tabStrip.SuspendLayout()
        Me.tabQuery.SuspendLayout()
        CType(Me.Query_DataGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabXPath.SuspendLayout()
        CType(Me.QueryXPath_DataGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabClientSide.SuspendLayout()
        CType(Me.ClientSide_DataGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tabStrip
        '
        Me.tabStrip.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.tabStrip.Controls.AddRange(New System.Windows.Forms.Control() {Me.tabQuery, Me.tabXPath, Me.tabClientSide})
        Me.tabStrip.Location = New System.Drawing.Point(8, 16)
        Me.tabStrip.Name = "tabStrip"
        Me.tabStrip.SelectedIndex = 0
        Me.tabStrip.Size = New System.Drawing.Size(568, 420)
        Me.tabStrip.TabIndex = 0
        '
        'tabQuery
        '
        Me.tabQuery.Controls.AddRange(New System.Windows.Forms.Control() {Me.Query_SaveToFile, Me.Query_DataGrid, Me.Query_ButtonGo, Me.Label2, Me.Query_CommandText, Me.Label1, Me.Query_ConnectionString})
        Me.tabQuery.Location = New System.Drawing.Point(4, 22)
        Me.tabQuery.Name = "tabQuery"
        Me.tabQuery.Size = New System.Drawing.Size(560, 394)
        Me.tabQuery.TabIndex = 0
        Me.tabQuery.Text = "Query"
        '
        'Query_SaveToFile
        '
        Me.Query_SaveToFile.Location = New System.Drawing.Point(8, 80)
        Me.Query_SaveToFile.Name = "Query_SaveToFile"
        Me.Query_SaveToFile.Size = New System.Drawing.Size(280, 16)
        Me.Query_SaveToFile.TabIndex = 6
        Me.Query_SaveToFile.Text = "Save to a disk file (Sample.xml)"
        '
        'Query_DataGrid
        '
        Me.Query_DataGrid.AllowNavigation = False
        Me.Query_DataGrid.AlternatingBackColor = System.Drawing.Color.LightGray
        Me.Query_DataGrid.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Query_DataGrid.BackColor = System.Drawing.Color.DarkGray
        Me.Query_DataGrid.CaptionBackColor = System.Drawing.Color.White
        Me.Query_DataGrid.CaptionFont = New System.Drawing.Font("Verdana", 10.0!)
        Me.Query_DataGrid.CaptionForeColor = System.Drawing.Color.Navy
        Me.Query_DataGrid.CaptionText = "Data"
        Me.Query_DataGrid.CaptionVisible = False
        Me.Query_DataGrid.DataMember = ""
        Me.Query_DataGrid.ForeColor = System.Drawing.Color.Black
        Me.Query_DataGrid.GridLineColor = System.Drawing.Color.Black
        Me.Query_DataGrid.GridLineStyle = System.Windows.Forms.DataGridLineStyle.None
        Me.Query_DataGrid.HeaderBackColor = System.Drawing.Color.Silver
        Me.Query_DataGrid.HeaderForeColor = System.Drawing.Color.Black
        Me.Query_DataGrid.LinkColor = System.Drawing.Color.Navy
        Me.Query_DataGrid.Location = New System.Drawing.Point(8, 104)
        Me.Query_DataGrid.Name = "Query_DataGrid"
        Me.Query_DataGrid.ParentRowsBackColor = System.Drawing.Color.White
        Me.Query_DataGrid.ParentRowsForeColor = System.Drawing.Color.Black
        Me.Query_DataGrid.ReadOnly = True
        Me.Query_DataGrid.SelectionBackColor = System.Drawing.Color.Navy
        Me.Query_DataGrid.SelectionForeColor = System.Drawing.Color.White
        Me.Query_DataGrid.Size = New System.Drawing.Size(544, 280)
        Me.Query_DataGrid.TabIndex = 5
        '
        'Query_ButtonGo
        '
        Me.Query_ButtonGo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Query_ButtonGo.BackColor = System.Drawing.Color.AntiqueWhite
        Me.Query_ButtonGo.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Query_ButtonGo.Location = New System.Drawing.Point(432, 72)
        Me.Query_ButtonGo.Name = "Query_ButtonGo"
        Me.Query_ButtonGo.Size = New System.Drawing.Size(120, 24)
        Me.Query_ButtonGo.TabIndex = 4
        Me.Query_ButtonGo.Text = "Go Get Data"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.PeachPuff
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(8, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(96, 20)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Command Text"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Query_CommandText
        '
        Me.Query_CommandText.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Query_CommandText.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Query_CommandText.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Query_CommandText.Location = New System.Drawing.Point(104, 48)
        Me.Query_CommandText.Name = "Query_CommandText"
        Me.Query_CommandText.Size = New System.Drawing.Size(448, 20)
        Me.Query_CommandText.TabIndex = 2
        Me.Query_CommandText.Text = ""
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.PeachPuff
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(96, 20)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Connection String"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Query_ConnectionString
        '
        Me.Query_ConnectionString.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Query_ConnectionString.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Query_ConnectionString.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Query_ConnectionString.Location = New System.Drawing.Point(104, 24)
        Me.Query_ConnectionString.Name = "Query_ConnectionString"
        Me.Query_ConnectionString.Size = New System.Drawing.Size(448, 20)
        Me.Query_ConnectionString.TabIndex = 0
        Me.Query_ConnectionString.Text = ""
        '
        'tabXPath
        '
        Me.tabXPath.Controls.AddRange(New System.Windows.Forms.Control() {Me.QueryXPath_SaveToFile, Me.QueryXPath_DataGrid, Me.QueryXPath_ButtonGo, Me.Label3, Me.QueryXPath_CommandText, Me.Label4, Me.QueryXPath_ConnectionString})
        Me.tabXPath.Location = New System.Drawing.Point(4, 22)
        Me.tabXPath.Name = "tabXPath"
        Me.tabXPath.Size = New System.Drawing.Size(560, 394)
        Me.tabXPath.TabIndex = 2
        Me.tabXPath.Text = "XPath Query"
        '
        'QueryXPath_SaveToFile
        '
        Me.QueryXPath_SaveToFile.Location = New System.Drawing.Point(8, 80)
        Me.QueryXPath_SaveToFile.Name = "QueryXPath_SaveToFile"
        Me.QueryXPath_SaveToFile.Size = New System.Drawing.Size(280, 16)
        Me.QueryXPath_SaveToFile.TabIndex = 6
        Me.QueryXPath_SaveToFile.Text = "Save to a disk file (Sample.xml)"
        '
        'QueryXPath_DataGrid
        '
        Me.QueryXPath_DataGrid.AllowNavigation = False
        Me.QueryXPath_DataGrid.AlternatingBackColor = System.Drawing.Color.LightGray
        Me.QueryXPath_DataGrid.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.QueryXPath_DataGrid.BackColor = System.Drawing.Color.DarkGray
        Me.QueryXPath_DataGrid.CaptionBackColor = System.Drawing.Color.White
        Me.QueryXPath_DataGrid.CaptionFont = New System.Drawing.Font("Verdana", 10.0!)
        Me.QueryXPath_DataGrid.CaptionForeColor = System.Drawing.Color.Navy
        Me.QueryXPath_DataGrid.CaptionText = "Data"
        Me.QueryXPath_DataGrid.CaptionVisible = False
        Me.QueryXPath_DataGrid.DataMember = ""
        Me.QueryXPath_DataGrid.ForeColor = System.Drawing.Color.Black
        Me.QueryXPath_DataGrid.GridLineColor = System.Drawing.Color.Black
        Me.QueryXPath_DataGrid.GridLineStyle = System.Windows.Forms.DataGridLineStyle.None
        Me.QueryXPath_DataGrid.HeaderBackColor = System.Drawing.Color.Silver
        Me.QueryXPath_DataGrid.HeaderForeColor = System.Drawing.Color.Black
        Me.QueryXPath_DataGrid.LinkColor = System.Drawing.Color.Navy
        Me.QueryXPath_DataGrid.Location = New System.Drawing.Point(8, 104)
        Me.QueryXPath_DataGrid.Name = "QueryXPath_DataGrid"
        Me.QueryXPath_DataGrid.ParentRowsBackColor = System.Drawing.Color.White
        Me.QueryXPath_DataGrid.ParentRowsForeColor = System.Drawing.Color.Black
        Me.QueryXPath_DataGrid.ReadOnly = True
        Me.QueryXPath_DataGrid.SelectionBackColor = System.Drawing.Color.Navy
        Me.QueryXPath_DataGrid.SelectionForeColor = System.Drawing.Color.White
        Me.QueryXPath_DataGrid.Size = New System.Drawing.Size(544, 280)
        Me.QueryXPath_DataGrid.TabIndex = 5
        '
        'QueryXPath_ButtonGo
        '
        Me.QueryXPath_ButtonGo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.QueryXPath_ButtonGo.BackColor = System.Drawing.Color.AntiqueWhite
        Me.QueryXPath_ButtonGo.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.QueryXPath_ButtonGo.Location = New System.Drawing.Point(432, 72)
        Me.QueryXPath_ButtonGo.Name = "QueryXPath_ButtonGo"
        Me.QueryXPath_ButtonGo.Size = New System.Drawing.Size(120, 24)
        Me.QueryXPath_ButtonGo.TabIndex = 4
        Me.QueryXPath_ButtonGo.Text = "Go Get Data"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.PeachPuff
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(8, 48)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(96, 20)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Command Text"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'QueryXPath_CommandText
        '
        Me.QueryXPath_CommandText.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.QueryXPath_CommandText.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.QueryXPath_CommandText.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QueryXPath_CommandText.Location = New System.Drawing.Point(104, 48)
        Me.QueryXPath_CommandText.Name = "QueryXPath_CommandText"
        Me.QueryXPath_CommandText.Size = New System.Drawing.Size(448, 20)
        Me.QueryXPath_CommandText.TabIndex = 2
        Me.QueryXPath_CommandText.Text = ""
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.PeachPuff
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(8, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(96, 20)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "Connection String"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'QueryXPath_ConnectionString
        '
        Me.QueryXPath_ConnectionString.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.QueryXPath_ConnectionString.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.QueryXPath_ConnectionString.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.QueryXPath_ConnectionString.Location = New System.Drawing.Point(104, 24)
        Me.QueryXPath_ConnectionString.Name = "QueryXPath_ConnectionString"
        Me.QueryXPath_ConnectionString.Size = New System.Drawing.Size(448, 20)
        Me.QueryXPath_ConnectionString.TabIndex = 0
        Me.QueryXPath_ConnectionString.Text = ""
        '
        'tabClientSide
        '
        Me.tabClientSide.Controls.AddRange(New System.Windows.Forms.Control() {Me.ClientSide_SaveToFile, Me.ClientSide_DataGrid, Me.ClientSide_ButtonGo, Me.Label6, Me.ClientSide_CustomersList, Me.Label5})
        Me.tabClientSide.Location = New System.Drawing.Point(4, 22)
        Me.tabClientSide.Name = "tabClientSide"
        Me.tabClientSide.Size = New System.Drawing.Size(560, 394)
        Me.tabClientSide.TabIndex = 1
        Me.tabClientSide.Text = "Client-side Formatting"
        '
        'ClientSide_SaveToFile
        '
        Me.ClientSide_SaveToFile.Location = New System.Drawing.Point(16, 88)
        Me.ClientSide_SaveToFile.Name = "ClientSide_SaveToFile"
        Me.ClientSide_SaveToFile.Size = New System.Drawing.Size(160, 24)
        Me.ClientSide_SaveToFile.TabIndex = 5
        Me.ClientSide_SaveToFile.Text = "Save to file (sample.xml)"
        '
        'ClientSide_DataGrid
        '
        Me.ClientSide_DataGrid.AllowNavigation = False
        Me.ClientSide_DataGrid.AllowSorting = False
        Me.ClientSide_DataGrid.AlternatingBackColor = System.Drawing.Color.LightGray
        Me.ClientSide_DataGrid.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.ClientSide_DataGrid.BackColor = System.Drawing.Color.DarkGray
        Me.ClientSide_DataGrid.CaptionBackColor = System.Drawing.Color.White
        Me.ClientSide_DataGrid.CaptionFont = New System.Drawing.Font("Verdana", 10.0!)
        Me.ClientSide_DataGrid.CaptionForeColor = System.Drawing.Color.Navy
        Me.ClientSide_DataGrid.CaptionVisible = False
        Me.ClientSide_DataGrid.DataMember = ""
        Me.ClientSide_DataGrid.ForeColor = System.Drawing.Color.Black
        Me.ClientSide_DataGrid.GridLineColor = System.Drawing.Color.Black
        Me.ClientSide_DataGrid.GridLineStyle = System.Windows.Forms.DataGridLineStyle.None
        Me.ClientSide_DataGrid.HeaderBackColor = System.Drawing.Color.Silver
        Me.ClientSide_DataGrid.HeaderForeColor = System.Drawing.Color.Black
        Me.ClientSide_DataGrid.LinkColor = System.Drawing.Color.Navy
        Me.ClientSide_DataGrid.Location = New System.Drawing.Point(8, 120)
        Me.ClientSide_DataGrid.Name = "ClientSide_DataGrid"
        Me.ClientSide_DataGrid.ParentRowsBackColor = System.Drawing.Color.White
        Me.ClientSide_DataGrid.ParentRowsForeColor = System.Drawing.Color.Black
        Me.ClientSide_DataGrid.ReadOnly = True
        Me.ClientSide_DataGrid.SelectionBackColor = System.Drawing.Color.Navy
        Me.ClientSide_DataGrid.SelectionForeColor = System.Drawing.Color.White
        Me.ClientSide_DataGrid.Size = New System.Drawing.Size(520, 216)
        Me.ClientSide_DataGrid.TabIndex = 4
        '
        'ClientSide_ButtonGo
        '
        Me.ClientSide_ButtonGo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ClientSide_ButtonGo.BackColor = System.Drawing.Color.AntiqueWhite
        Me.ClientSide_ButtonGo.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ClientSide_ButtonGo.Location = New System.Drawing.Point(440, 64)
        Me.ClientSide_ButtonGo.Name = "ClientSide_ButtonGo"
        Me.ClientSide_ButtonGo.Size = New System.Drawing.Size(88, 21)
        Me.ClientSide_ButtonGo.TabIndex = 3
        Me.ClientSide_ButtonGo.Text = "Go Get Data"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(8, 64)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(104, 21)
        Me.Label6.TabIndex = 2
        Me.Label6.Text = "Pick up a customer"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ClientSide_CustomersList
        '
        Me.ClientSide_CustomersList.BackColor = System.Drawing.Color.Linen
        Me.ClientSide_CustomersList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ClientSide_CustomersList.Location = New System.Drawing.Point(112, 64)
        Me.ClientSide_CustomersList.Name = "ClientSide_CustomersList"
        Me.ClientSide_CustomersList.Size = New System.Drawing.Size(320, 21)
        Me.ClientSide_CustomersList.TabIndex = 1
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Info
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(8, 8)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(520, 40)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "The application will execute one of Northwind's stored procedures (CustOrderHist " & _
            "@custID)  and format the results as XML"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'appStatusBar
        '
        Me.appStatusBar.Location = New System.Drawing.Point(0, 439)
        Me.appStatusBar.Name = "appStatusBar"
        Me.appStatusBar.Size = New System.Drawing.Size(584, 22)
        Me.appStatusBar.TabIndex = 1
        Me.appStatusBar.Text = "Ready"
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(584, 461)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.appStatusBar, Me.tabStrip})
        Me.MinimumSize = New System.Drawing.Size(336, 288)
        Me.Name = "Form1"
        Me.Text = "SQLXML 3.0 Samples"
        Me.tabStrip.ResumeLayout(False)
        Me.tabQuery.ResumeLayout(False)
        CType(Me.Query_DataGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabXPath.ResumeLayout(False)
        CType(Me.QueryXPath_DataGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabClientSide.ResumeLayout(False)
        CType(Me.ClientSide_DataGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents QueryXPath_ButtonGo As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents QueryXPath_ConnectionString As System.Windows.Forms.TextBox
    Friend WithEvents QueryXPath_CommandText As System.Windows.Forms.TextBox
    Friend WithEvents QueryXPath_SaveToFile As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents QueryXPath_DataGrid As System.Windows.Forms.DataGrid
    Friend WithEvents Query_SaveToFile As System.Windows.Forms.CheckBox
    Friend WithEvents Query_DataGrid As System.Windows.Forms.DataGrid
    Friend WithEvents tabXPath As System.Windows.Forms.TabPage
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ClientSide_CustomersList As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ClientSide_ButtonGo As System.Windows.Forms.Button
    Friend WithEvents ClientSide_DataGrid As System.Windows.Forms.DataGrid
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ClientSide_SaveToFile As System.Windows.Forms.CheckBox
    Friend WithEvents tabClientSide As System.Windows.Forms.TabPage
    Friend WithEvents tabQuery As System.Windows.Forms.TabPage
    Friend WithEvents appStatusBar As System.Windows.Forms.StatusBar

End Class
