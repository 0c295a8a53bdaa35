<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Main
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_Main))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.BtnShowTools1 = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Txtdir2 = New System.Windows.Forms.TextBox()
        Me.Lblid = New System.Windows.Forms.Label()
        Me.Lbldir1 = New System.Windows.Forms.Label()
        Me.Lbldir2 = New System.Windows.Forms.Label()
        Me.BtnSelectdir2 = New System.Windows.Forms.Button()
        Me.Txtid = New System.Windows.Forms.TextBox()
        Me.BtnSelectdir1 = New System.Windows.Forms.Button()
        Me.Txtdir1 = New System.Windows.Forms.TextBox()
        Me.IDListbox = New System.Windows.Forms.ListBox()
        Me.Btndeldir = New System.Windows.Forms.Button()
        Me.Btnadddir = New System.Windows.Forms.Button()
        Me.Path2Listbox = New System.Windows.Forms.ListBox()
        Me.Path1Listbox = New System.Windows.Forms.ListBox()
        Me.LocalDirListView = New System.Windows.Forms.ListView()
        Me.Local_id = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Local_source1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Local_source2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.BtnShowTools2 = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TxtFilePath2 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtFileId = New System.Windows.Forms.TextBox()
        Me.TxtFilePath1 = New System.Windows.Forms.TextBox()
        Me.BtnSelectFile1 = New System.Windows.Forms.Button()
        Me.BtnSelectFile2 = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TxtFile1 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxtFile2 = New System.Windows.Forms.TextBox()
        Me.BtnDelFile = New System.Windows.Forms.Button()
        Me.BtnAddFile = New System.Windows.Forms.Button()
        Me.File2Listbox = New System.Windows.Forms.ListBox()
        Me.FilePath2Listbox = New System.Windows.Forms.ListBox()
        Me.FileIDListbox = New System.Windows.Forms.ListBox()
        Me.File1Listbox = New System.Windows.Forms.ListBox()
        Me.FilePath1Listbox = New System.Windows.Forms.ListBox()
        Me.LocalFileListView = New System.Windows.Forms.ListView()
        Me.localfile_id = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.localfile_path1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.localfile_name1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.localfile_path2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.localfile_name2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.SelectFolderDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.SelectFolderDialog2 = New System.Windows.Forms.FolderBrowserDialog()
        Me.Lblsyncit = New System.Windows.Forms.Label()
        Me.SelectFileFolderDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.SelectFileFolderDialog2 = New System.Windows.Forms.FolderBrowserDialog()
        Me.SelectRemoteFolderDialog2 = New System.Windows.Forms.FolderBrowserDialog()
        Me.Syncit_FormLogo = New System.Windows.Forms.PictureBox()
        Me.NotifyIconSI = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.Syncit_FormLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        resources.ApplyResources(Me.TabControl1, "TabControl1")
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.TabStop = False
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.BtnShowTools1)
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Controls.Add(Me.IDListbox)
        Me.TabPage1.Controls.Add(Me.Btndeldir)
        Me.TabPage1.Controls.Add(Me.Btnadddir)
        Me.TabPage1.Controls.Add(Me.Path2Listbox)
        Me.TabPage1.Controls.Add(Me.Path1Listbox)
        Me.TabPage1.Controls.Add(Me.LocalDirListView)
        resources.ApplyResources(Me.TabPage1, "TabPage1")
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'BtnShowTools1
        '
        resources.ApplyResources(Me.BtnShowTools1, "BtnShowTools1")
        Me.BtnShowTools1.Name = "BtnShowTools1"
        Me.BtnShowTools1.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Txtdir2)
        Me.GroupBox2.Controls.Add(Me.Lblid)
        Me.GroupBox2.Controls.Add(Me.Lbldir1)
        Me.GroupBox2.Controls.Add(Me.Lbldir2)
        Me.GroupBox2.Controls.Add(Me.BtnSelectdir2)
        Me.GroupBox2.Controls.Add(Me.Txtid)
        Me.GroupBox2.Controls.Add(Me.BtnSelectdir1)
        Me.GroupBox2.Controls.Add(Me.Txtdir1)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'Txtdir2
        '
        Me.Txtdir2.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.Txtdir2, "Txtdir2")
        Me.Txtdir2.Name = "Txtdir2"
        Me.Txtdir2.ReadOnly = True
        '
        'Lblid
        '
        resources.ApplyResources(Me.Lblid, "Lblid")
        Me.Lblid.Name = "Lblid"
        '
        'Lbldir1
        '
        resources.ApplyResources(Me.Lbldir1, "Lbldir1")
        Me.Lbldir1.Name = "Lbldir1"
        '
        'Lbldir2
        '
        resources.ApplyResources(Me.Lbldir2, "Lbldir2")
        Me.Lbldir2.Name = "Lbldir2"
        '
        'BtnSelectdir2
        '
        resources.ApplyResources(Me.BtnSelectdir2, "BtnSelectdir2")
        Me.BtnSelectdir2.Name = "BtnSelectdir2"
        Me.BtnSelectdir2.UseVisualStyleBackColor = True
        '
        'Txtid
        '
        resources.ApplyResources(Me.Txtid, "Txtid")
        Me.Txtid.Name = "Txtid"
        '
        'BtnSelectdir1
        '
        resources.ApplyResources(Me.BtnSelectdir1, "BtnSelectdir1")
        Me.BtnSelectdir1.Name = "BtnSelectdir1"
        Me.BtnSelectdir1.UseVisualStyleBackColor = True
        '
        'Txtdir1
        '
        Me.Txtdir1.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.Txtdir1, "Txtdir1")
        Me.Txtdir1.Name = "Txtdir1"
        Me.Txtdir1.ReadOnly = True
        '
        'IDListbox
        '
        Me.IDListbox.FormattingEnabled = True
        resources.ApplyResources(Me.IDListbox, "IDListbox")
        Me.IDListbox.Name = "IDListbox"
        '
        'Btndeldir
        '
        resources.ApplyResources(Me.Btndeldir, "Btndeldir")
        Me.Btndeldir.Image = My.Resources.Resources.syncit_remove
        Me.Btndeldir.Name = "Btndeldir"
        Me.Btndeldir.UseVisualStyleBackColor = True
        '
        'Btnadddir
        '
        resources.ApplyResources(Me.Btnadddir, "Btnadddir")
        Me.Btnadddir.Image = My.Resources.Resources.syncit_add
        Me.Btnadddir.Name = "Btnadddir"
        Me.Btnadddir.UseVisualStyleBackColor = True
        '
        'Path2Listbox
        '
        Me.Path2Listbox.FormattingEnabled = True
        resources.ApplyResources(Me.Path2Listbox, "Path2Listbox")
        Me.Path2Listbox.Name = "Path2Listbox"
        '
        'Path1Listbox
        '
        Me.Path1Listbox.FormattingEnabled = True
        resources.ApplyResources(Me.Path1Listbox, "Path1Listbox")
        Me.Path1Listbox.Name = "Path1Listbox"
        '
        'LocalDirListView
        '
        resources.ApplyResources(Me.LocalDirListView, "LocalDirListView")
        Me.LocalDirListView.AutoArrange = False
        Me.LocalDirListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.Local_id, Me.Local_source1, Me.Local_source2})
        Me.LocalDirListView.FullRowSelect = True
        Me.LocalDirListView.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.LocalDirListView.MultiSelect = False
        Me.LocalDirListView.Name = "LocalDirListView"
        Me.LocalDirListView.UseCompatibleStateImageBehavior = False
        Me.LocalDirListView.View = System.Windows.Forms.View.Details
        '
        'Local_id
        '
        resources.ApplyResources(Me.Local_id, "Local_id")
        '
        'Local_source1
        '
        Me.Local_source1.Tag = "source1"
        resources.ApplyResources(Me.Local_source1, "Local_source1")
        '
        'Local_source2
        '
        resources.ApplyResources(Me.Local_source2, "Local_source2")
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.BtnShowTools2)
        Me.TabPage2.Controls.Add(Me.GroupBox1)
        Me.TabPage2.Controls.Add(Me.BtnDelFile)
        Me.TabPage2.Controls.Add(Me.BtnAddFile)
        Me.TabPage2.Controls.Add(Me.File2Listbox)
        Me.TabPage2.Controls.Add(Me.FilePath2Listbox)
        Me.TabPage2.Controls.Add(Me.FileIDListbox)
        Me.TabPage2.Controls.Add(Me.File1Listbox)
        Me.TabPage2.Controls.Add(Me.FilePath1Listbox)
        Me.TabPage2.Controls.Add(Me.LocalFileListView)
        resources.ApplyResources(Me.TabPage2, "TabPage2")
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'BtnShowTools2
        '
        resources.ApplyResources(Me.BtnShowTools2, "BtnShowTools2")
        Me.BtnShowTools2.Name = "BtnShowTools2"
        Me.BtnShowTools2.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TxtFilePath2)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.TxtFileId)
        Me.GroupBox1.Controls.Add(Me.TxtFilePath1)
        Me.GroupBox1.Controls.Add(Me.BtnSelectFile1)
        Me.GroupBox1.Controls.Add(Me.BtnSelectFile2)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.TxtFile1)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.TxtFile2)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'TxtFilePath2
        '
        Me.TxtFilePath2.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.TxtFilePath2, "TxtFilePath2")
        Me.TxtFilePath2.Name = "TxtFilePath2"
        Me.TxtFilePath2.ReadOnly = True
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'TxtFileId
        '
        resources.ApplyResources(Me.TxtFileId, "TxtFileId")
        Me.TxtFileId.Name = "TxtFileId"
        '
        'TxtFilePath1
        '
        Me.TxtFilePath1.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.TxtFilePath1, "TxtFilePath1")
        Me.TxtFilePath1.Name = "TxtFilePath1"
        Me.TxtFilePath1.ReadOnly = True
        '
        'BtnSelectFile1
        '
        resources.ApplyResources(Me.BtnSelectFile1, "BtnSelectFile1")
        Me.BtnSelectFile1.Name = "BtnSelectFile1"
        Me.BtnSelectFile1.UseVisualStyleBackColor = True
        '
        'BtnSelectFile2
        '
        resources.ApplyResources(Me.BtnSelectFile2, "BtnSelectFile2")
        Me.BtnSelectFile2.Name = "BtnSelectFile2"
        Me.BtnSelectFile2.UseVisualStyleBackColor = True
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'TxtFile1
        '
        Me.TxtFile1.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.TxtFile1, "TxtFile1")
        Me.TxtFile1.Name = "TxtFile1"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'TxtFile2
        '
        Me.TxtFile2.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.TxtFile2, "TxtFile2")
        Me.TxtFile2.Name = "TxtFile2"
        '
        'BtnDelFile
        '
        resources.ApplyResources(Me.BtnDelFile, "BtnDelFile")
        Me.BtnDelFile.Image = My.Resources.Resources.syncit_remove
        Me.BtnDelFile.Name = "BtnDelFile"
        Me.BtnDelFile.UseVisualStyleBackColor = True
        '
        'BtnAddFile
        '
        resources.ApplyResources(Me.BtnAddFile, "BtnAddFile")
        Me.BtnAddFile.Image = My.Resources.Resources.syncit_add
        Me.BtnAddFile.Name = "BtnAddFile"
        Me.BtnAddFile.UseVisualStyleBackColor = True
        '
        'File2Listbox
        '
        Me.File2Listbox.FormattingEnabled = True
        resources.ApplyResources(Me.File2Listbox, "File2Listbox")
        Me.File2Listbox.Name = "File2Listbox"
        '
        'FilePath2Listbox
        '
        Me.FilePath2Listbox.FormattingEnabled = True
        resources.ApplyResources(Me.FilePath2Listbox, "FilePath2Listbox")
        Me.FilePath2Listbox.Name = "FilePath2Listbox"
        '
        'FileIDListbox
        '
        Me.FileIDListbox.FormattingEnabled = True
        resources.ApplyResources(Me.FileIDListbox, "FileIDListbox")
        Me.FileIDListbox.Name = "FileIDListbox"
        '
        'File1Listbox
        '
        Me.File1Listbox.FormattingEnabled = True
        resources.ApplyResources(Me.File1Listbox, "File1Listbox")
        Me.File1Listbox.Name = "File1Listbox"
        '
        'FilePath1Listbox
        '
        Me.FilePath1Listbox.FormattingEnabled = True
        resources.ApplyResources(Me.FilePath1Listbox, "FilePath1Listbox")
        Me.FilePath1Listbox.Name = "FilePath1Listbox"
        '
        'LocalFileListView
        '
        resources.ApplyResources(Me.LocalFileListView, "LocalFileListView")
        Me.LocalFileListView.AutoArrange = False
        Me.LocalFileListView.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.localfile_id, Me.localfile_path1, Me.localfile_name1, Me.localfile_path2, Me.localfile_name2})
        Me.LocalFileListView.FullRowSelect = True
        Me.LocalFileListView.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.LocalFileListView.MultiSelect = False
        Me.LocalFileListView.Name = "LocalFileListView"
        Me.LocalFileListView.UseCompatibleStateImageBehavior = False
        Me.LocalFileListView.View = System.Windows.Forms.View.Details
        '
        'localfile_id
        '
        resources.ApplyResources(Me.localfile_id, "localfile_id")
        '
        'localfile_path1
        '
        Me.localfile_path1.Tag = ""
        resources.ApplyResources(Me.localfile_path1, "localfile_path1")
        '
        'localfile_name1
        '
        resources.ApplyResources(Me.localfile_name1, "localfile_name1")
        '
        'localfile_path2
        '
        resources.ApplyResources(Me.localfile_path2, "localfile_path2")
        '
        'localfile_name2
        '
        resources.ApplyResources(Me.localfile_name2, "localfile_name2")
        '
        'Lblsyncit
        '
        resources.ApplyResources(Me.Lblsyncit, "Lblsyncit")
        Me.Lblsyncit.BackColor = System.Drawing.Color.Transparent
        Me.Lblsyncit.Name = "Lblsyncit"
        '
        'SelectFileFolderDialog1
        '
        '
        'SelectFileFolderDialog2
        '
        '
        'SelectRemoteFolderDialog2
        '
        '
        'Syncit_FormLogo
        '
        Me.Syncit_FormLogo.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Syncit_FormLogo, "Syncit_FormLogo")
        Me.Syncit_FormLogo.Image = My.Resources.Resources.syncit_formlogo
        Me.Syncit_FormLogo.Name = "Syncit_FormLogo"
        Me.Syncit_FormLogo.TabStop = False
        '
        'NotifyIconSI
        '
        resources.ApplyResources(Me.NotifyIconSI, "NotifyIconSI")
        '
        'Form_Main
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Lblsyncit)
        Me.Controls.Add(Me.Syncit_FormLogo)
        Me.Controls.Add(Me.TabControl1)
        Me.MaximizeBox = False
        Me.Name = "Form_Main"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.Syncit_FormLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents LocalDirListView As System.Windows.Forms.ListView
    Friend WithEvents Local_id As System.Windows.Forms.ColumnHeader
    Friend WithEvents Local_source1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Local_source2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents SelectFolderDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents SelectFolderDialog2 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents Path1Listbox As System.Windows.Forms.ListBox
    Friend WithEvents Path2Listbox As System.Windows.Forms.ListBox
    Friend WithEvents Btndeldir As System.Windows.Forms.Button
    Friend WithEvents Btnadddir As System.Windows.Forms.Button
    Friend WithEvents BtnSelectdir2 As System.Windows.Forms.Button
    Friend WithEvents BtnSelectdir1 As System.Windows.Forms.Button
    Friend WithEvents Txtdir2 As System.Windows.Forms.TextBox
    Friend WithEvents Txtdir1 As System.Windows.Forms.TextBox
    Friend WithEvents Txtid As System.Windows.Forms.TextBox
    Friend WithEvents Lbldir2 As System.Windows.Forms.Label
    Friend WithEvents Lbldir1 As System.Windows.Forms.Label
    Friend WithEvents Lblid As System.Windows.Forms.Label
    Friend WithEvents IDListbox As System.Windows.Forms.ListBox
    Friend WithEvents Syncit_FormLogo As System.Windows.Forms.PictureBox
    Friend WithEvents Lblsyncit As System.Windows.Forms.Label
    Friend WithEvents LocalFileListView As System.Windows.Forms.ListView
    Friend WithEvents localfile_id As System.Windows.Forms.ColumnHeader
    Friend WithEvents localfile_path1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents localfile_name1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents localfile_path2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents localfile_name2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TxtFile2 As System.Windows.Forms.TextBox
    Friend WithEvents TxtFile1 As System.Windows.Forms.TextBox
    Friend WithEvents BtnSelectFile2 As System.Windows.Forms.Button
    Friend WithEvents BtnSelectFile1 As System.Windows.Forms.Button
    Friend WithEvents TxtFilePath2 As System.Windows.Forms.TextBox
    Friend WithEvents TxtFilePath1 As System.Windows.Forms.TextBox
    Friend WithEvents TxtFileId As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents File2Listbox As System.Windows.Forms.ListBox
    Friend WithEvents FilePath2Listbox As System.Windows.Forms.ListBox
    Friend WithEvents FileIDListbox As System.Windows.Forms.ListBox
    Friend WithEvents File1Listbox As System.Windows.Forms.ListBox
    Friend WithEvents FilePath1Listbox As System.Windows.Forms.ListBox
    Friend WithEvents BtnDelFile As System.Windows.Forms.Button
    Friend WithEvents BtnAddFile As System.Windows.Forms.Button
    Friend WithEvents BtnShowTools1 As System.Windows.Forms.Button
    Friend WithEvents SelectFileFolderDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents SelectFileFolderDialog2 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents SelectRemoteFolderDialog2 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents BtnShowTools2 As System.Windows.Forms.Button
    Friend WithEvents NotifyIconSI As System.Windows.Forms.NotifyIcon

End Class
