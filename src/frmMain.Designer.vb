Partial Class frmMain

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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmMain))
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ToolBar1 = New System.Windows.Forms.ToolBar()
        Me.tbGather = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton1 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton2 = New System.Windows.Forms.ToolBarButton()
        Me.tbSave = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton3 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton4 = New System.Windows.Forms.ToolBarButton()
        Me.tbClear = New System.Windows.Forms.ToolBarButton()
        Me.tbCount = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton5 = New System.Windows.Forms.ToolBarButton()
        Me.ToolBarButton6 = New System.Windows.Forms.ToolBarButton()
        Me.tbAbout = New System.Windows.Forms.ToolBarButton()
        Me.tbHelp = New System.Windows.Forms.ToolBarButton()
        Me.tbExit = New System.Windows.Forms.ToolBarButton()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lblDownFolder = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.txtURL = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Box1 = New System.Windows.Forms.RichTextBox()
        Me.ImageList = New System.Windows.Forms.ListBox()
        Me.AnchorList = New System.Windows.Forms.ListBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.WebClient1 = New System.Net.WebClient()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'ImageList1
        '
        Me.ImageList1.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ImageList1.ImageSize = New System.Drawing.Size(20, 20)
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.White
        '
        'ToolBar1
        '
        Me.ToolBar1.Appearance = System.Windows.Forms.ToolBarAppearance.Flat
        Me.ToolBar1.Buttons.AddRange(New System.Windows.Forms.ToolBarButton() {Me.tbGather, Me.ToolBarButton1, Me.ToolBarButton2, Me.tbSave, Me.ToolBarButton3, Me.ToolBarButton4, Me.tbClear, Me.tbCount, Me.ToolBarButton5, Me.ToolBarButton6, Me.tbAbout, Me.tbHelp, Me.tbExit})
        Me.ToolBar1.ButtonSize = New System.Drawing.Size(32, 32)
        Me.ToolBar1.DropDownArrows = True
        Me.ToolBar1.ImageList = Me.ImageList1
        Me.ToolBar1.Name = "ToolBar1"
        Me.ToolBar1.ShowToolTips = True
        Me.ToolBar1.Size = New System.Drawing.Size(520, 43)
        Me.ToolBar1.TabIndex = 0
        '
        'tbGather
        '
        Me.tbGather.ImageIndex = 0
        Me.tbGather.Tag = "tbGather"
        Me.tbGather.Text = "Gather"
        Me.tbGather.ToolTipText = "Gather Links"
        '
        'ToolBarButton1
        '
        Me.ToolBarButton1.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton2
        '
        Me.ToolBarButton2.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'tbSave
        '
        Me.tbSave.ImageIndex = 1
        Me.tbSave.Tag = "tbSave"
        Me.tbSave.Text = "Download"
        Me.tbSave.ToolTipText = "Save Images"
        '
        'ToolBarButton3
        '
        Me.ToolBarButton3.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton4
        '
        Me.ToolBarButton4.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'tbClear
        '
        Me.tbClear.ImageIndex = 2
        Me.tbClear.Tag = "tbClear"
        Me.tbClear.Text = "Clear"
        Me.tbClear.ToolTipText = "Clear Gathered Links"
        '
        'tbCount
        '
        Me.tbCount.ImageIndex = 3
        Me.tbCount.Tag = "tbCount"
        Me.tbCount.Text = "Count"
        Me.tbCount.ToolTipText = "Count Gathered Links"
        '
        'ToolBarButton5
        '
        Me.ToolBarButton5.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'ToolBarButton6
        '
        Me.ToolBarButton6.Style = System.Windows.Forms.ToolBarButtonStyle.Separator
        '
        'tbAbout
        '
        Me.tbAbout.ImageIndex = 4
        Me.tbAbout.Tag = "tbAbout"
        Me.tbAbout.Text = "About"
        Me.tbAbout.ToolTipText = "About ZXpicReaper"
        '
        'tbHelp
        '
        Me.tbHelp.ImageIndex = 5
        Me.tbHelp.Tag = "tbHelp"
        Me.tbHelp.Text = "Help"
        Me.tbHelp.ToolTipText = "Help"
        '
        'tbExit
        '
        Me.tbExit.ImageIndex = 6
        Me.tbExit.Tag = "tbExit"
        Me.tbExit.Text = "Exit"
        Me.tbExit.ToolTipText = "Exit"
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.AddExtension = False
        Me.SaveFileDialog1.DefaultExt = "Do Not Change This Text"
        Me.SaveFileDialog1.FileName = "Do Not Change This Text"
        Me.SaveFileDialog1.Filter = "Do Not Change This Text|*.zsa"
        Me.SaveFileDialog1.OverwritePrompt = False
        Me.SaveFileDialog1.Title = "Choose Directory - Do Not Change File Name Entry"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblDownFolder, Me.Label1})
        Me.Panel1.Location = New System.Drawing.Point(5, 106)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(510, 48)
        Me.Panel1.TabIndex = 5
        '
        'lblDownFolder
        '
        Me.lblDownFolder.AllowDrop = True
        Me.lblDownFolder.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblDownFolder.Location = New System.Drawing.Point(2, 26)
        Me.lblDownFolder.Name = "lblDownFolder"
        Me.lblDownFolder.Size = New System.Drawing.Size(504, 16)
        Me.lblDownFolder.TabIndex = 6
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(1, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(323, 16)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Target Folder For Downloads (Click Here to Change):"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel2
        '
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.AddRange(New System.Windows.Forms.Control() {Me.txtURL, Me.Label2})
        Me.Panel2.Location = New System.Drawing.Point(5, 50)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(510, 48)
        Me.Panel2.TabIndex = 6
        '
        'txtURL
        '
        Me.txtURL.Location = New System.Drawing.Point(2, 24)
        Me.txtURL.Name = "txtURL"
        Me.txtURL.Size = New System.Drawing.Size(504, 20)
        Me.txtURL.TabIndex = 0
        Me.txtURL.Text = ""
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(1, 5)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(323, 16)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Web Page Address to Download Images From:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Box1
        '
        Me.Box1.AccessibleName = "Box1"
        Me.Box1.Location = New System.Drawing.Point(296, 376)
        Me.Box1.Name = "Box1"
        Me.Box1.Size = New System.Drawing.Size(200, 32)
        Me.Box1.TabIndex = 10
        Me.Box1.Text = ""
        '
        'ImageList
        '
        Me.ImageList.HorizontalScrollbar = True
        Me.ImageList.Location = New System.Drawing.Point(5, 184)
        Me.ImageList.Name = "ImageList"
        Me.ImageList.Size = New System.Drawing.Size(504, 108)
        Me.ImageList.TabIndex = 11
        '
        'AnchorList
        '
        Me.AnchorList.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AnchorList.HorizontalScrollbar = True
        Me.AnchorList.ItemHeight = 18
        Me.AnchorList.Location = New System.Drawing.Point(16, 368)
        Me.AnchorList.Name = "AnchorList"
        Me.AnchorList.Size = New System.Drawing.Size(496, 22)
        Me.AnchorList.TabIndex = 12
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(6, 165)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(323, 16)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "Gathered Links (Double Click an Entry to Preview):"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'WebClient1
        '
        Me.WebClient1.BaseAddress = ""
        Me.WebClient1.Credentials = Nothing
        Me.WebClient1.Headers = CType(resources.GetObject("WebClient1.Headers"), System.Net.WebHeaderCollection)
        Me.WebClient1.QueryString = CType(resources.GetObject("WebClient1.QueryString"), System.Collections.Specialized.NameValueCollection)
        '
        'frmMain
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(520, 310)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label3, Me.AnchorList, Me.ImageList, Me.Box1, Me.Panel2, Me.Panel1, Me.ToolBar1})
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(50, 50)
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "ZXpicReaper"
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents tbAbout As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton6 As System.Windows.Forms.ToolBarButton
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents lblDownFolder As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents WebClient1 As System.Net.WebClient
    Friend WithEvents ImageList As System.Windows.Forms.ListBox
    Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
    Friend WithEvents tbGather As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbExit As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbHelp As System.Windows.Forms.ToolBarButton
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents tbCount As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbSave As System.Windows.Forms.ToolBarButton
    Friend WithEvents tbClear As System.Windows.Forms.ToolBarButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents AnchorList As System.Windows.Forms.ListBox
    Friend WithEvents ToolBarButton4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton5 As System.Windows.Forms.ToolBarButton
    Friend WithEvents Box1 As System.Windows.Forms.RichTextBox
    Friend WithEvents ToolBarButton1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
    Public WithEvents txtURL As System.Windows.Forms.TextBox
    Friend WithEvents ToolBarButton3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents Label2 As System.Windows.Forms.Label

End Class
