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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
		Me.lvFiles = New System.Windows.Forms.ListView()
		Me.FileName = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
		Me.Path = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
		Me.chkTopMost = New System.Windows.Forms.CheckBox()
		Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
		Me.btnSave = New System.Windows.Forms.Button()
		Me.btnLoad = New System.Windows.Forms.Button()
		Me.btnOpen = New System.Windows.Forms.Button()
		Me.btnRefresh = New System.Windows.Forms.Button()
		Me.SuspendLayout()
		'
		'lvFiles
		'
		Me.lvFiles.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
					Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.lvFiles.CheckBoxes = True
		Me.lvFiles.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.FileName, Me.Path})
		Me.lvFiles.GridLines = True
		Me.lvFiles.Location = New System.Drawing.Point(12, 12)
		Me.lvFiles.MultiSelect = False
		Me.lvFiles.Name = "lvFiles"
		Me.lvFiles.Size = New System.Drawing.Size(385, 174)
		Me.lvFiles.TabIndex = 4
		Me.lvFiles.UseCompatibleStateImageBehavior = False
		Me.lvFiles.View = System.Windows.Forms.View.Details
		'
		'FileName
		'
		Me.FileName.Text = "File Name"
		Me.FileName.Width = 100
		'
		'Path
		'
		Me.Path.Text = "Path"
		Me.Path.Width = 250
		'
		'chkTopMost
		'
		Me.chkTopMost.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.chkTopMost.AutoSize = True
		Me.chkTopMost.Checked = True
		Me.chkTopMost.CheckState = System.Windows.Forms.CheckState.Checked
		Me.chkTopMost.Location = New System.Drawing.Point(294, 231)
		Me.chkTopMost.Name = "chkTopMost"
		Me.chkTopMost.Size = New System.Drawing.Size(88, 17)
		Me.chkTopMost.TabIndex = 17
		Me.chkTopMost.Text = "Keep on &Top"
		Me.chkTopMost.UseVisualStyleBackColor = True
		'
		'LinkLabel1
		'
		Me.LinkLabel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.LinkLabel1.AutoSize = True
		Me.LinkLabel1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.LinkLabel1.Location = New System.Drawing.Point(291, 251)
		Me.LinkLabel1.Name = "LinkLabel1"
		Me.LinkLabel1.Size = New System.Drawing.Size(99, 13)
		Me.LinkLabel1.TabIndex = 16
		Me.LinkLabel1.TabStop = True
		Me.LinkLabel1.Text = "ZenriLio.com"
		'
		'btnSave
		'
		Me.btnSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.btnSave.Image = CType(resources.GetObject("btnSave.Image"), System.Drawing.Image)
		Me.btnSave.Location = New System.Drawing.Point(12, 192)
		Me.btnSave.Name = "btnSave"
		Me.btnSave.Size = New System.Drawing.Size(84, 74)
		Me.btnSave.TabIndex = 14
		Me.btnSave.Text = "&Save Set of Checked Files"
		Me.btnSave.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
		Me.btnSave.UseVisualStyleBackColor = True
		'
		'btnLoad
		'
		Me.btnLoad.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.btnLoad.Image = CType(resources.GetObject("btnLoad.Image"), System.Drawing.Image)
		Me.btnLoad.Location = New System.Drawing.Point(102, 192)
		Me.btnLoad.Name = "btnLoad"
		Me.btnLoad.Size = New System.Drawing.Size(65, 74)
		Me.btnLoad.TabIndex = 18
		Me.btnLoad.Text = "&Load Set"
		Me.btnLoad.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
		Me.btnLoad.UseVisualStyleBackColor = True
		'
		'btnOpen
		'
		Me.btnOpen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.btnOpen.Image = CType(resources.GetObject("btnOpen.Image"), System.Drawing.Image)
		Me.btnOpen.Location = New System.Drawing.Point(173, 192)
		Me.btnOpen.Name = "btnOpen"
		Me.btnOpen.Size = New System.Drawing.Size(112, 74)
		Me.btnOpen.TabIndex = 19
		Me.btnOpen.Text = "&Open Checked Files in Solid Edge"
		Me.btnOpen.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
		Me.btnOpen.UseVisualStyleBackColor = True
		'
		'btnRefresh
		'
		Me.btnRefresh.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
		Me.btnRefresh.Image = CType(resources.GetObject("btnRefresh.Image"), System.Drawing.Image)
		Me.btnRefresh.Location = New System.Drawing.Point(291, 192)
		Me.btnRefresh.Name = "btnRefresh"
		Me.btnRefresh.Size = New System.Drawing.Size(103, 33)
		Me.btnRefresh.TabIndex = 20
		Me.btnRefresh.Text = "&Refresh"
		Me.btnRefresh.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
		Me.btnRefresh.UseVisualStyleBackColor = True
		'
		'Form1
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(406, 276)
		Me.Controls.Add(Me.btnRefresh)
		Me.Controls.Add(Me.btnOpen)
		Me.Controls.Add(Me.btnLoad)
		Me.Controls.Add(Me.chkTopMost)
		Me.Controls.Add(Me.LinkLabel1)
		Me.Controls.Add(Me.btnSave)
		Me.Controls.Add(Me.lvFiles)
		Me.MinimumSize = New System.Drawing.Size(422, 314)
		Me.Name = "Form1"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Solid Edge: Get > Set >> Go >>>"
		Me.TopMost = True
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
    Friend WithEvents lvFiles As System.Windows.Forms.ListView
    Friend WithEvents FileName As System.Windows.Forms.ColumnHeader
    Friend WithEvents Path As System.Windows.Forms.ColumnHeader
    Friend WithEvents chkTopMost As System.Windows.Forms.CheckBox
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnLoad As System.Windows.Forms.Button
    Friend WithEvents btnOpen As System.Windows.Forms.Button
    Friend WithEvents btnRefresh As System.Windows.Forms.Button

End Class
