<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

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
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.grpResults = New System.Windows.Forms.GroupBox()
        Me.grdResults = New System.Windows.Forms.DataGridView()
        Me.colDomain = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.colStatus = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnRegister = New System.Windows.Forms.DataGridViewLinkColumn()
        Me.grpTLD = New System.Windows.Forms.GroupBox()
        Me.chkTLD = New System.Windows.Forms.CheckedListBox()
        Me.grpKeywords = New System.Windows.Forms.GroupBox()
        Me.txtKeywords = New System.Windows.Forms.TextBox()
        Me.proSearchProgress = New System.Windows.Forms.ProgressBar()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.grpResults.SuspendLayout()
        CType(Me.grdResults, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpTLD.SuspendLayout()
        Me.grpKeywords.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpResults
        '
        Me.grpResults.Controls.Add(Me.grdResults)
        Me.grpResults.Location = New System.Drawing.Point(115, 12)
        Me.grpResults.Name = "grpResults"
        Me.grpResults.Size = New System.Drawing.Size(315, 306)
        Me.grpResults.TabIndex = 5
        Me.grpResults.TabStop = False
        Me.grpResults.Text = "Results"
        '
        'grdResults
        '
        Me.grdResults.AllowUserToAddRows = False
        Me.grdResults.AllowUserToDeleteRows = False
        Me.grdResults.AllowUserToResizeColumns = False
        Me.grdResults.AllowUserToResizeRows = False
        Me.grdResults.ClipboardCopyMode = System.Windows.Forms.DataGridViewClipboardCopyMode.EnableWithoutHeaderText
        Me.grdResults.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grdResults.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.colDomain, Me.colStatus, Me.btnRegister})
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.GradientInactiveCaption
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grdResults.DefaultCellStyle = DataGridViewCellStyle4
        Me.grdResults.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.grdResults.Location = New System.Drawing.Point(6, 20)
        Me.grdResults.MultiSelect = False
        Me.grdResults.Name = "grdResults"
        Me.grdResults.ReadOnly = True
        Me.grdResults.RowHeadersVisible = False
        Me.grdResults.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.grdResults.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grdResults.Size = New System.Drawing.Size(303, 280)
        Me.grdResults.TabIndex = 6
        '
        'colDomain
        '
        Me.colDomain.DataPropertyName = "Domain"
        Me.colDomain.HeaderText = "Domain"
        Me.colDomain.Name = "colDomain"
        Me.colDomain.ReadOnly = True
        Me.colDomain.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'colStatus
        '
        Me.colStatus.DataPropertyName = "Status"
        Me.colStatus.HeaderText = "Status"
        Me.colStatus.Name = "colStatus"
        Me.colStatus.ReadOnly = True
        Me.colStatus.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'btnRegister
        '
        Me.btnRegister.HeaderText = "Register"
        Me.btnRegister.LinkColor = System.Drawing.Color.RoyalBlue
        Me.btnRegister.Name = "btnRegister"
        Me.btnRegister.ReadOnly = True
        Me.btnRegister.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.btnRegister.Text = "Register"
        Me.btnRegister.ToolTipText = "Click here to register this domain."
        Me.btnRegister.TrackVisitedState = False
        '
        'grpTLD
        '
        Me.grpTLD.Controls.Add(Me.chkTLD)
        Me.grpTLD.Location = New System.Drawing.Point(12, 168)
        Me.grpTLD.Name = "grpTLD"
        Me.grpTLD.Size = New System.Drawing.Size(97, 150)
        Me.grpTLD.TabIndex = 2
        Me.grpTLD.TabStop = False
        Me.grpTLD.Text = "TLDs"
        '
        'chkTLD
        '
        Me.chkTLD.CheckOnClick = True
        Me.chkTLD.ColumnWidth = 80
        Me.chkTLD.FormattingEnabled = True
        Me.chkTLD.Items.AddRange(New Object() {".com", ".net", ".me", ".info", ".org", ".mobi", ".biz", ".us", ".asia", ".co.uk", ".me.uk", ".org.uk", ".ws", ".ca", ".in", ".bz", ".ag", ".com.ag", ".net.ag", ".org.ag", ".at", ".be", ".com.bz", ".net.bz", ".cc", ".cn", ".com.cn", ".org.cn", ".net.cn", ".de", ".eu", ".fm", ".gs", ".co.in", ".firm.in", ".gen.in", ".ind.in", ".net.in", ".org.in", ".jobs", ".jp", ".ms", ".nu", ".co.nz", ".net.nz", ".org.nz", ".tc", ".tv", ".tw", ".com.tw", ".org.tw", ".idv.tw", ".vg"})
        Me.chkTLD.Location = New System.Drawing.Point(7, 20)
        Me.chkTLD.Name = "chkTLD"
        Me.chkTLD.Size = New System.Drawing.Size(84, 124)
        Me.chkTLD.TabIndex = 3
        Me.chkTLD.ThreeDCheckBoxes = True
        '
        'grpKeywords
        '
        Me.grpKeywords.Controls.Add(Me.txtKeywords)
        Me.grpKeywords.Location = New System.Drawing.Point(12, 12)
        Me.grpKeywords.Name = "grpKeywords"
        Me.grpKeywords.Size = New System.Drawing.Size(97, 150)
        Me.grpKeywords.TabIndex = 0
        Me.grpKeywords.TabStop = False
        Me.grpKeywords.Text = "Domains"
        '
        'txtKeywords
        '
        Me.txtKeywords.AllowDrop = True
        Me.txtKeywords.Location = New System.Drawing.Point(6, 20)
        Me.txtKeywords.Multiline = True
        Me.txtKeywords.Name = "txtKeywords"
        Me.txtKeywords.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtKeywords.Size = New System.Drawing.Size(85, 124)
        Me.txtKeywords.TabIndex = 1
        Me.txtKeywords.WordWrap = False
        '
        'proSearchProgress
        '
        Me.proSearchProgress.Location = New System.Drawing.Point(19, 328)
        Me.proSearchProgress.Name = "proSearchProgress"
        Me.proSearchProgress.Size = New System.Drawing.Size(330, 14)
        Me.proSearchProgress.TabIndex = 0
        '
        'btnSearch
        '
        Me.btnSearch.Location = New System.Drawing.Point(355, 324)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(75, 23)
        Me.btnSearch.TabIndex = 4
        Me.btnSearch.Text = "Search"
        Me.btnSearch.UseVisualStyleBackColor = True
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(442, 356)
        Me.Controls.Add(Me.btnSearch)
        Me.Controls.Add(Me.proSearchProgress)
        Me.Controls.Add(Me.grpKeywords)
        Me.Controls.Add(Me.grpTLD)
        Me.Controls.Add(Me.grpResults)
        Me.MaximumSize = New System.Drawing.Size(450, 390)
        Me.MinimumSize = New System.Drawing.Size(450, 390)
        Me.Name = "frmMain"
        Me.ShowIcon = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.Text = "TalviDex Domain"
        Me.grpResults.ResumeLayout(False)
        CType(Me.grdResults, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpTLD.ResumeLayout(False)
        Me.grpKeywords.ResumeLayout(False)
        Me.grpKeywords.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpResults As System.Windows.Forms.GroupBox
    Friend WithEvents grpTLD As System.Windows.Forms.GroupBox
    Friend WithEvents grpKeywords As System.Windows.Forms.GroupBox
    Friend WithEvents txtKeywords As System.Windows.Forms.TextBox
    Friend WithEvents chkTLD As System.Windows.Forms.CheckedListBox
    Friend WithEvents proSearchProgress As System.Windows.Forms.ProgressBar
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents grdResults As System.Windows.Forms.DataGridView
    Friend WithEvents colDomain As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents colStatus As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnRegister As System.Windows.Forms.DataGridViewLinkColumn

End Class
