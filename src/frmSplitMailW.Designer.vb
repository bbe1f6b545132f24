Partial Class frmSplitMailW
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
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmSplitMailW))
        Me.lblInputFile = New System.Windows.Forms.Label()
        Me.txtInputFile = New System.Windows.Forms.TextBox()
        Me.btnBrowseInputFile = New System.Windows.Forms.Button()
        Me.ofdInputFile = New System.Windows.Forms.OpenFileDialog()
        Me.lblOutputFolder = New System.Windows.Forms.Label()
        Me.txtOutputFolder = New System.Windows.Forms.TextBox()
        Me.btnBrowseOutputFolder = New System.Windows.Forms.Button()
        Me.grpFormat = New System.Windows.Forms.GroupBox()
        Me.radARS = New System.Windows.Forms.RadioButton()
        Me.radTrovato = New System.Windows.Forms.RadioButton()
        Me.btnSplit = New System.Windows.Forms.Button()
        Me.chkSiteList = New System.Windows.Forms.CheckBox()
        Me.lblStore = New System.Windows.Forms.Label()
        Me.txtStore = New System.Windows.Forms.TextBox()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.lblStore2 = New System.Windows.Forms.Label()
        Me.btnBrowseAppendFile = New System.Windows.Forms.Button()
        Me.lblAppendFile = New System.Windows.Forms.Label()
        Me.txtAppendFile = New System.Windows.Forms.TextBox()
        Me.ofdAppendFile = New System.Windows.Forms.OpenFileDialog()
        Me.grpFormat.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblInputFile
        '
        Me.lblInputFile.Location = New System.Drawing.Point(8, 8)
        Me.lblInputFile.Name = "lblInputFile"
        Me.lblInputFile.Size = New System.Drawing.Size(80, 16)
        Me.lblInputFile.TabIndex = 0
        Me.lblInputFile.Text = "&Input file:"
        '
        'txtInputFile
        '
        Me.txtInputFile.Location = New System.Drawing.Point(8, 24)
        Me.txtInputFile.Name = "txtInputFile"
        Me.txtInputFile.Size = New System.Drawing.Size(256, 20)
        Me.txtInputFile.TabIndex = 1
        Me.txtInputFile.Text = ""
        '
        'btnBrowseInputFile
        '
        Me.btnBrowseInputFile.Location = New System.Drawing.Point(272, 24)
        Me.btnBrowseInputFile.Name = "btnBrowseInputFile"
        Me.btnBrowseInputFile.Size = New System.Drawing.Size(72, 24)
        Me.btnBrowseInputFile.TabIndex = 2
        Me.btnBrowseInputFile.Text = "&Browse..."
        '
        'lblOutputFolder
        '
        Me.lblOutputFolder.Location = New System.Drawing.Point(8, 48)
        Me.lblOutputFolder.Name = "lblOutputFolder"
        Me.lblOutputFolder.Size = New System.Drawing.Size(80, 16)
        Me.lblOutputFolder.TabIndex = 3
        Me.lblOutputFolder.Text = "&Output folder:"
        '
        'txtOutputFolder
        '
        Me.txtOutputFolder.Location = New System.Drawing.Point(8, 64)
        Me.txtOutputFolder.Name = "txtOutputFolder"
        Me.txtOutputFolder.Size = New System.Drawing.Size(256, 20)
        Me.txtOutputFolder.TabIndex = 4
        Me.txtOutputFolder.Text = ""
        '
        'btnBrowseOutputFolder
        '
        Me.btnBrowseOutputFolder.Location = New System.Drawing.Point(272, 64)
        Me.btnBrowseOutputFolder.Name = "btnBrowseOutputFolder"
        Me.btnBrowseOutputFolder.Size = New System.Drawing.Size(72, 24)
        Me.btnBrowseOutputFolder.TabIndex = 5
        Me.btnBrowseOutputFolder.Text = "B&rowse..."
        '
        'grpFormat
        '
        Me.grpFormat.Controls.AddRange(New System.Windows.Forms.Control() {Me.radARS, Me.radTrovato})
        Me.grpFormat.Location = New System.Drawing.Point(8, 136)
        Me.grpFormat.Name = "grpFormat"
        Me.grpFormat.Size = New System.Drawing.Size(76, 56)
        Me.grpFormat.TabIndex = 9
        Me.grpFormat.TabStop = False
        Me.grpFormat.Text = "&Format"
        '
        'radARS
        '
        Me.radARS.Location = New System.Drawing.Point(8, 36)
        Me.radARS.Name = "radARS"
        Me.radARS.Size = New System.Drawing.Size(48, 16)
        Me.radARS.TabIndex = 1
        Me.radARS.Text = "ARS"
        '
        'radTrovato
        '
        Me.radTrovato.Checked = True
        Me.radTrovato.Location = New System.Drawing.Point(8, 16)
        Me.radTrovato.Name = "radTrovato"
        Me.radTrovato.Size = New System.Drawing.Size(64, 16)
        Me.radTrovato.TabIndex = 0
        Me.radTrovato.TabStop = True
        Me.radTrovato.Text = "Trovato"
        '
        'btnSplit
        '
        Me.btnSplit.Location = New System.Drawing.Point(272, 144)
        Me.btnSplit.Name = "btnSplit"
        Me.btnSplit.Size = New System.Drawing.Size(72, 24)
        Me.btnSplit.TabIndex = 14
        Me.btnSplit.Text = "&Split"
        '
        'chkSiteList
        '
        Me.chkSiteList.Location = New System.Drawing.Point(100, 172)
        Me.chkSiteList.Name = "chkSiteList"
        Me.chkSiteList.Size = New System.Drawing.Size(132, 16)
        Me.chkSiteList.TabIndex = 13
        Me.chkSiteList.Text = "&Create site list"
        '
        'lblStore
        '
        Me.lblStore.Location = New System.Drawing.Point(96, 148)
        Me.lblStore.Name = "lblStore"
        Me.lblStore.Size = New System.Drawing.Size(64, 16)
        Me.lblStore.TabIndex = 10
        Me.lblStore.Text = "Split s&tore #"
        '
        'txtStore
        '
        Me.txtStore.Location = New System.Drawing.Point(156, 144)
        Me.txtStore.MaxLength = 5
        Me.txtStore.Name = "txtStore"
        Me.txtStore.Size = New System.Drawing.Size(44, 20)
        Me.txtStore.TabIndex = 11
        Me.txtStore.Text = ""
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(272, 184)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(72, 24)
        Me.btnExit.TabIndex = 15
        Me.btnExit.Text = "E&xit"
        '
        'lblStore2
        '
        Me.lblStore2.Location = New System.Drawing.Point(200, 148)
        Me.lblStore2.Name = "lblStore2"
        Me.lblStore2.Size = New System.Drawing.Size(28, 16)
        Me.lblStore2.TabIndex = 12
        Me.lblStore2.Text = "only"
        '
        'btnBrowseAppendFile
        '
        Me.btnBrowseAppendFile.Location = New System.Drawing.Point(272, 104)
        Me.btnBrowseAppendFile.Name = "btnBrowseAppendFile"
        Me.btnBrowseAppendFile.Size = New System.Drawing.Size(72, 24)
        Me.btnBrowseAppendFile.TabIndex = 8
        Me.btnBrowseAppendFile.Text = "Br&owse..."
        '
        'lblAppendFile
        '
        Me.lblAppendFile.Location = New System.Drawing.Point(8, 88)
        Me.lblAppendFile.Name = "lblAppendFile"
        Me.lblAppendFile.Size = New System.Drawing.Size(80, 16)
        Me.lblAppendFile.TabIndex = 6
        Me.lblAppendFile.Text = "&Append File:"
        '
        'txtAppendFile
        '
        Me.txtAppendFile.Location = New System.Drawing.Point(8, 104)
        Me.txtAppendFile.Name = "txtAppendFile"
        Me.txtAppendFile.Size = New System.Drawing.Size(256, 20)
        Me.txtAppendFile.TabIndex = 7
        Me.txtAppendFile.Text = ""
        '
        'frmSplitMailW
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(352, 217)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.txtAppendFile, Me.lblAppendFile, Me.btnBrowseAppendFile, Me.lblStore2, Me.btnExit, Me.txtStore, Me.lblStore, Me.chkSiteList, Me.btnSplit, Me.grpFormat, Me.btnBrowseOutputFolder, Me.txtOutputFolder, Me.lblOutputFolder, Me.btnBrowseInputFile, Me.txtInputFile, Me.lblInputFile})
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmSplitMailW"
        Me.Text = "SplitMail"
        Me.grpFormat.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lblAppendFile As System.Windows.Forms.Label
    Friend WithEvents txtAppendFile As System.Windows.Forms.TextBox
    Friend WithEvents ofdAppendFile As System.Windows.Forms.OpenFileDialog
    Friend WithEvents btnBrowseAppendFile As System.Windows.Forms.Button
    Friend WithEvents btnSplit As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents lblInputFile As System.Windows.Forms.Label
    Friend WithEvents txtInputFile As System.Windows.Forms.TextBox
    Friend WithEvents btnBrowseInputFile As System.Windows.Forms.Button
    Friend WithEvents ofdInputFile As System.Windows.Forms.OpenFileDialog
    Friend WithEvents lblOutputFolder As System.Windows.Forms.Label
    Friend WithEvents txtOutputFolder As System.Windows.Forms.TextBox
    Friend WithEvents btnBrowseOutputFolder As System.Windows.Forms.Button
    Friend WithEvents lblStore As System.Windows.Forms.Label
    Friend WithEvents grpFormat As System.Windows.Forms.GroupBox
    Friend WithEvents radTrovato As System.Windows.Forms.RadioButton
    Friend WithEvents chkSiteList As System.Windows.Forms.CheckBox
    Friend WithEvents radARS As System.Windows.Forms.RadioButton
    Friend WithEvents txtStore As System.Windows.Forms.TextBox
    Friend WithEvents lblStore2 As System.Windows.Forms.Label

End Class
