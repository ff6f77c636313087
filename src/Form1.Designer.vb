<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.cmdChangeAlbum = New System.Windows.Forms.Button()
        Me.cmdChangeArtist = New System.Windows.Forms.Button()
        Me.cmdChangeTitle = New System.Windows.Forms.Button()
        Me.VScrollBar1 = New System.Windows.Forms.VScrollBar()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lstAlbum = New System.Windows.Forms.ListBox()
        Me.lstArtist = New System.Windows.Forms.ListBox()
        Me.lstTitle = New System.Windows.Forms.ListBox()
        Me.SongList = New System.Windows.Forms.ListBox()
        Me.AxWindowsMediaPlayer1 = New AxWMPLib.AxWindowsMediaPlayer()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.DirList = New System.Windows.Forms.ListBox()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Log = New System.Windows.Forms.ListBox()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.chkFinPrompt = New System.Windows.Forms.CheckBox()
        Me.cmdChangeDir = New System.Windows.Forms.Button()
        Me.Level2Folder = New System.Windows.Forms.ComboBox()
        Me.Level1Folder = New System.Windows.Forms.ComboBox()
        Me.ToGoAddress = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.pbProcessed = New System.Windows.Forms.ProgressBar()
        Me.cmdProcess = New System.Windows.Forms.Button()
        Me.cmdClear = New System.Windows.Forms.Button()
        Me.addFolder = New System.Windows.Forms.Button()
        Me.addFile = New System.Windows.Forms.Button()
        Me.OpenFile = New System.Windows.Forms.OpenFileDialog()
        Me.OpenFolder = New System.Windows.Forms.FolderBrowserDialog()
        Me.DestinationFolder = New System.Windows.Forms.FolderBrowserDialog()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.bgw1 = New System.ComponentModel.BackgroundWorker()
        Me.bgwAddFile = New System.ComponentModel.BackgroundWorker()
        Me.bgwAddFolder = New System.ComponentModel.BackgroundWorker()
        Me.chkCopy = New System.Windows.Forms.RadioButton()
        Me.chkMove = New System.Windows.Forms.RadioButton()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.AxWindowsMediaPlayer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Top
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(754, 537)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.cmdChangeAlbum)
        Me.TabPage1.Controls.Add(Me.cmdChangeArtist)
        Me.TabPage1.Controls.Add(Me.cmdClear)
        Me.TabPage1.Controls.Add(Me.cmdChangeTitle)
        Me.TabPage1.Controls.Add(Me.VScrollBar1)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.lstAlbum)
        Me.TabPage1.Controls.Add(Me.lstArtist)
        Me.TabPage1.Controls.Add(Me.lstTitle)
        Me.TabPage1.Controls.Add(Me.SongList)
        Me.TabPage1.Controls.Add(Me.AxWindowsMediaPlayer1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(746, 511)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Song Info"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'cmdChangeAlbum
        '
        Me.cmdChangeAlbum.Location = New System.Drawing.Point(546, 427)
        Me.cmdChangeAlbum.Name = "cmdChangeAlbum"
        Me.cmdChangeAlbum.Size = New System.Drawing.Size(181, 23)
        Me.cmdChangeAlbum.TabIndex = 12
        Me.cmdChangeAlbum.Text = "Change Album"
        Me.cmdChangeAlbum.UseVisualStyleBackColor = True
        '
        'cmdChangeArtist
        '
        Me.cmdChangeArtist.Location = New System.Drawing.Point(365, 427)
        Me.cmdChangeArtist.Name = "cmdChangeArtist"
        Me.cmdChangeArtist.Size = New System.Drawing.Size(181, 23)
        Me.cmdChangeArtist.TabIndex = 11
        Me.cmdChangeArtist.Text = "Change Artist"
        Me.cmdChangeArtist.UseVisualStyleBackColor = True
        '
        'cmdChangeTitle
        '
        Me.cmdChangeTitle.Location = New System.Drawing.Point(184, 427)
        Me.cmdChangeTitle.Name = "cmdChangeTitle"
        Me.cmdChangeTitle.Size = New System.Drawing.Size(181, 23)
        Me.cmdChangeTitle.TabIndex = 10
        Me.cmdChangeTitle.Text = "Change Title"
        Me.cmdChangeTitle.UseVisualStyleBackColor = True
        '
        'VScrollBar1
        '
        Me.VScrollBar1.LargeChange = 2
        Me.VScrollBar1.Location = New System.Drawing.Point(724, 19)
        Me.VScrollBar1.Maximum = 1
        Me.VScrollBar1.Name = "VScrollBar1"
        Me.VScrollBar1.Size = New System.Drawing.Size(19, 407)
        Me.VScrollBar1.TabIndex = 9
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(543, 3)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(39, 13)
        Me.Label7.TabIndex = 8
        Me.Label7.Text = "Album:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(362, 3)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(33, 13)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "Artist:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(181, 3)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(58, 13)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Song Title:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(0, 3)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(55, 13)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "File name:"
        '
        'lstAlbum
        '
        Me.lstAlbum.FormattingEnabled = True
        Me.lstAlbum.Location = New System.Drawing.Point(546, 19)
        Me.lstAlbum.Name = "lstAlbum"
        Me.lstAlbum.Size = New System.Drawing.Size(181, 407)
        Me.lstAlbum.TabIndex = 4
        '
        'lstArtist
        '
        Me.lstArtist.FormattingEnabled = True
        Me.lstArtist.Location = New System.Drawing.Point(365, 19)
        Me.lstArtist.Name = "lstArtist"
        Me.lstArtist.Size = New System.Drawing.Size(181, 407)
        Me.lstArtist.TabIndex = 3
        '
        'lstTitle
        '
        Me.lstTitle.FormattingEnabled = True
        Me.lstTitle.Location = New System.Drawing.Point(184, 19)
        Me.lstTitle.Name = "lstTitle"
        Me.lstTitle.Size = New System.Drawing.Size(181, 407)
        Me.lstTitle.TabIndex = 2
        '
        'SongList
        '
        Me.SongList.FormattingEnabled = True
        Me.SongList.Location = New System.Drawing.Point(3, 19)
        Me.SongList.Name = "SongList"
        Me.SongList.Size = New System.Drawing.Size(181, 407)
        Me.SongList.TabIndex = 1
        '
        'AxWindowsMediaPlayer1
        '
        Me.AxWindowsMediaPlayer1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.AxWindowsMediaPlayer1.Enabled = True
        Me.AxWindowsMediaPlayer1.Location = New System.Drawing.Point(3, 465)
        Me.AxWindowsMediaPlayer1.Name = "AxWindowsMediaPlayer1"
        Me.AxWindowsMediaPlayer1.OcxState = CType(resources.GetObject("AxWindowsMediaPlayer1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxWindowsMediaPlayer1.Size = New System.Drawing.Size(740, 43)
        Me.AxWindowsMediaPlayer1.TabIndex = 0
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.DirList)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(746, 511)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Song Locations"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'DirList
        '
        Me.DirList.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DirList.FormattingEnabled = True
        Me.DirList.Location = New System.Drawing.Point(3, 3)
        Me.DirList.Name = "DirList"
        Me.DirList.Size = New System.Drawing.Size(740, 505)
        Me.DirList.TabIndex = 0
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.Log)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(746, 511)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Log"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Log
        '
        Me.Log.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Log.FormattingEnabled = True
        Me.Log.Location = New System.Drawing.Point(3, 3)
        Me.Log.Name = "Log"
        Me.Log.SelectionMode = System.Windows.Forms.SelectionMode.None
        Me.Log.Size = New System.Drawing.Size(740, 505)
        Me.Log.TabIndex = 0
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.chkMove)
        Me.TabPage4.Controls.Add(Me.chkCopy)
        Me.TabPage4.Controls.Add(Me.chkFinPrompt)
        Me.TabPage4.Controls.Add(Me.cmdChangeDir)
        Me.TabPage4.Controls.Add(Me.Level2Folder)
        Me.TabPage4.Controls.Add(Me.Level1Folder)
        Me.TabPage4.Controls.Add(Me.ToGoAddress)
        Me.TabPage4.Controls.Add(Me.Label3)
        Me.TabPage4.Controls.Add(Me.Label2)
        Me.TabPage4.Controls.Add(Me.Label1)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(746, 511)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Configure"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'chkFinPrompt
        '
        Me.chkFinPrompt.AutoSize = True
        Me.chkFinPrompt.Checked = True
        Me.chkFinPrompt.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkFinPrompt.Location = New System.Drawing.Point(236, 293)
        Me.chkFinPrompt.Name = "chkFinPrompt"
        Me.chkFinPrompt.Size = New System.Drawing.Size(133, 17)
        Me.chkFinPrompt.TabIndex = 5
        Me.chkFinPrompt.Text = "Prompt When Finished"
        Me.chkFinPrompt.UseVisualStyleBackColor = True
        '
        'cmdChangeDir
        '
        Me.cmdChangeDir.Location = New System.Drawing.Point(236, 184)
        Me.cmdChangeDir.Name = "cmdChangeDir"
        Me.cmdChangeDir.Size = New System.Drawing.Size(277, 23)
        Me.cmdChangeDir.TabIndex = 4
        Me.cmdChangeDir.Text = "Change"
        Me.cmdChangeDir.UseVisualStyleBackColor = True
        '
        'Level2Folder
        '
        Me.Level2Folder.Enabled = False
        Me.Level2Folder.FormattingEnabled = True
        Me.Level2Folder.Location = New System.Drawing.Point(236, 266)
        Me.Level2Folder.Name = "Level2Folder"
        Me.Level2Folder.Size = New System.Drawing.Size(277, 21)
        Me.Level2Folder.TabIndex = 3
        Me.Level2Folder.Text = "Coming soon"
        '
        'Level1Folder
        '
        Me.Level1Folder.Enabled = False
        Me.Level1Folder.FormattingEnabled = True
        Me.Level1Folder.Location = New System.Drawing.Point(236, 226)
        Me.Level1Folder.Name = "Level1Folder"
        Me.Level1Folder.Size = New System.Drawing.Size(277, 21)
        Me.Level1Folder.TabIndex = 2
        Me.Level1Folder.Text = "Coming soon"
        '
        'ToGoAddress
        '
        Me.ToGoAddress.Location = New System.Drawing.Point(236, 158)
        Me.ToGoAddress.Name = "ToGoAddress"
        Me.ToGoAddress.Size = New System.Drawing.Size(277, 20)
        Me.ToGoAddress.TabIndex = 1
        Me.ToGoAddress.Text = "C:\"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Enabled = False
        Me.Label3.Location = New System.Drawing.Point(233, 250)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(77, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Level 2 Folder:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Enabled = False
        Me.Label2.Location = New System.Drawing.Point(233, 210)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(77, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Level 1 Folder:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(233, 142)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(63, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Destination:"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.pbProcessed)
        Me.Panel1.Controls.Add(Me.cmdProcess)
        Me.Panel1.Controls.Add(Me.addFolder)
        Me.Panel1.Controls.Add(Me.addFile)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 533)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(754, 25)
        Me.Panel1.TabIndex = 1
        '
        'pbProcessed
        '
        Me.pbProcessed.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pbProcessed.Location = New System.Drawing.Point(225, 0)
        Me.pbProcessed.Name = "pbProcessed"
        Me.pbProcessed.Size = New System.Drawing.Size(529, 25)
        Me.pbProcessed.TabIndex = 6
        '
        'cmdProcess
        '
        Me.cmdProcess.Dock = System.Windows.Forms.DockStyle.Left
        Me.cmdProcess.Location = New System.Drawing.Point(150, 0)
        Me.cmdProcess.Name = "cmdProcess"
        Me.cmdProcess.Size = New System.Drawing.Size(75, 25)
        Me.cmdProcess.TabIndex = 3
        Me.cmdProcess.Text = "Process"
        Me.cmdProcess.UseVisualStyleBackColor = True
        '
        'cmdClear
        '
        Me.cmdClear.Location = New System.Drawing.Point(3, 427)
        Me.cmdClear.Name = "cmdClear"
        Me.cmdClear.Size = New System.Drawing.Size(181, 23)
        Me.cmdClear.TabIndex = 2
        Me.cmdClear.Text = "Clear"
        Me.cmdClear.UseVisualStyleBackColor = True
        '
        'addFolder
        '
        Me.addFolder.Dock = System.Windows.Forms.DockStyle.Left
        Me.addFolder.Location = New System.Drawing.Point(75, 0)
        Me.addFolder.Name = "addFolder"
        Me.addFolder.Size = New System.Drawing.Size(75, 25)
        Me.addFolder.TabIndex = 1
        Me.addFolder.Text = "Add Folder"
        Me.addFolder.UseVisualStyleBackColor = True
        '
        'addFile
        '
        Me.addFile.Dock = System.Windows.Forms.DockStyle.Left
        Me.addFile.Location = New System.Drawing.Point(0, 0)
        Me.addFile.Name = "addFile"
        Me.addFile.Size = New System.Drawing.Size(75, 25)
        Me.addFile.TabIndex = 0
        Me.addFile.Text = "Add File"
        Me.addFile.UseVisualStyleBackColor = True
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1
        '
        'bgw1
        '
        Me.bgw1.WorkerReportsProgress = True
        Me.bgw1.WorkerSupportsCancellation = True
        '
        'bgwAddFile
        '
        Me.bgwAddFile.WorkerReportsProgress = True
        Me.bgwAddFile.WorkerSupportsCancellation = True
        '
        'bgwAddFolder
        '
        Me.bgwAddFolder.WorkerReportsProgress = True
        Me.bgwAddFolder.WorkerSupportsCancellation = True
        '
        'chkCopy
        '
        Me.chkCopy.AutoSize = True
        Me.chkCopy.Checked = True
        Me.chkCopy.Location = New System.Drawing.Point(236, 316)
        Me.chkCopy.Name = "chkCopy"
        Me.chkCopy.Size = New System.Drawing.Size(158, 17)
        Me.chkCopy.TabIndex = 6
        Me.chkCopy.TabStop = True
        Me.chkCopy.Text = "Copy Files (Slower but safer)"
        Me.chkCopy.UseVisualStyleBackColor = True
        '
        'chkMove
        '
        Me.chkMove.AutoSize = True
        Me.chkMove.Location = New System.Drawing.Point(236, 339)
        Me.chkMove.Name = "chkMove"
        Me.chkMove.Size = New System.Drawing.Size(185, 17)
        Me.chkMove.TabIndex = 7
        Me.chkMove.Text = "Move Files (Faster but can't undo)"
        Me.chkMove.UseVisualStyleBackColor = True
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(754, 558)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Gallavex's Music Sorter"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.AxWindowsMediaPlayer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents SongList As System.Windows.Forms.ListBox
    Friend WithEvents AxWindowsMediaPlayer1 As AxWMPLib.AxWindowsMediaPlayer
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents DirList As System.Windows.Forms.ListBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cmdProcess As System.Windows.Forms.Button
    Friend WithEvents cmdClear As System.Windows.Forms.Button
    Friend WithEvents addFolder As System.Windows.Forms.Button
    Friend WithEvents addFile As System.Windows.Forms.Button
    Friend WithEvents OpenFile As System.Windows.Forms.OpenFileDialog
    Friend WithEvents OpenFolder As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents DestinationFolder As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents Log As System.Windows.Forms.ListBox
    Friend WithEvents pbProcessed As System.Windows.Forms.ProgressBar
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents Level2Folder As System.Windows.Forms.ComboBox
    Friend WithEvents Level1Folder As System.Windows.Forms.ComboBox
    Friend WithEvents ToGoAddress As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lstAlbum As System.Windows.Forms.ListBox
    Friend WithEvents lstArtist As System.Windows.Forms.ListBox
    Friend WithEvents lstTitle As System.Windows.Forms.ListBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents cmdChangeDir As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents VScrollBar1 As System.Windows.Forms.VScrollBar
    Friend WithEvents bgw1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents chkFinPrompt As System.Windows.Forms.CheckBox
    Friend WithEvents cmdChangeAlbum As System.Windows.Forms.Button
    Friend WithEvents cmdChangeArtist As System.Windows.Forms.Button
    Friend WithEvents cmdChangeTitle As System.Windows.Forms.Button
    Friend WithEvents bgwAddFile As System.ComponentModel.BackgroundWorker
    Friend WithEvents bgwAddFolder As System.ComponentModel.BackgroundWorker
    Friend WithEvents chkMove As System.Windows.Forms.RadioButton
    Friend WithEvents chkCopy As System.Windows.Forms.RadioButton

End Class
