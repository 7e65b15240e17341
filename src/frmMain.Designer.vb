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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.lbIndexList = New System.Windows.Forms.ListBox()
        Me.lbItemsList = New System.Windows.Forms.ListBox()
        Me.lblItemName = New System.Windows.Forms.Label()
        Me.tbItemName = New System.Windows.Forms.TextBox()
        Me.lblItemList = New System.Windows.Forms.Label()
        Me.btnModify = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnLoad = New System.Windows.Forms.Button()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.lblAppName = New System.Windows.Forms.Label()
        Me.lblCompany = New System.Windows.Forms.Label()
        Me.lblDescription = New System.Windows.Forms.Label()
        Me.lblCopyright = New System.Windows.Forms.Label()
        Me.dgSaveFile = New System.Windows.Forms.SaveFileDialog()
        Me.dgOpenFile = New System.Windows.Forms.OpenFileDialog()
        Me.pbLogo = New System.Windows.Forms.PictureBox()
        CType(Me.pbLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbIndexList
        '
        Me.lbIndexList.FormattingEnabled = True
        Me.lbIndexList.Location = New System.Drawing.Point(21, 47)
        Me.lbIndexList.Name = "lbIndexList"
        Me.lbIndexList.Size = New System.Drawing.Size(51, 43)
        Me.lbIndexList.TabIndex = 0
        '
        'lbItemsList
        '
        Me.lbItemsList.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbItemsList.FormattingEnabled = True
        Me.lbItemsList.ItemHeight = 14
        Me.lbItemsList.Location = New System.Drawing.Point(21, 47)
        Me.lbItemsList.Name = "lbItemsList"
        Me.lbItemsList.Size = New System.Drawing.Size(134, 270)
        Me.lbItemsList.TabIndex = 0
        '
        'lblItemName
        '
        Me.lblItemName.AutoSize = True
        Me.lblItemName.Location = New System.Drawing.Point(221, 24)
        Me.lblItemName.Name = "lblItemName"
        Me.lblItemName.Size = New System.Drawing.Size(93, 13)
        Me.lblItemName.TabIndex = 2
        Me.lblItemName.Text = "Nombre del objeto"
        '
        'tbItemName
        '
        Me.tbItemName.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tbItemName.Location = New System.Drawing.Point(222, 40)
        Me.tbItemName.Name = "tbItemName"
        Me.tbItemName.Size = New System.Drawing.Size(270, 20)
        Me.tbItemName.TabIndex = 1
        '
        'lblItemList
        '
        Me.lblItemList.AutoSize = True
        Me.lblItemList.Location = New System.Drawing.Point(18, 24)
        Me.lblItemList.Name = "lblItemList"
        Me.lblItemList.Size = New System.Drawing.Size(81, 13)
        Me.lblItemList.TabIndex = 4
        Me.lblItemList.Text = "Lista de objetos"
        '
        'btnModify
        '
        Me.btnModify.Location = New System.Drawing.Point(312, 262)
        Me.btnModify.Name = "btnModify"
        Me.btnModify.Size = New System.Drawing.Size(87, 28)
        Me.btnModify.TabIndex = 2
        Me.btnModify.Text = "&Modificar"
        Me.btnModify.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(222, 296)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(87, 28)
        Me.btnSave.TabIndex = 3
        Me.btnSave.Text = "&Guardar"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnLoad
        '
        Me.btnLoad.Location = New System.Drawing.Point(405, 296)
        Me.btnLoad.Name = "btnLoad"
        Me.btnLoad.Size = New System.Drawing.Size(87, 28)
        Me.btnLoad.TabIndex = 4
        Me.btnLoad.Text = "&Cargar"
        Me.btnLoad.UseVisualStyleBackColor = True
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(312, 296)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(87, 28)
        Me.btnExit.TabIndex = 5
        Me.btnExit.Text = "&Salir"
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'lblAppName
        '
        Me.lblAppName.Location = New System.Drawing.Point(221, 90)
        Me.lblAppName.Name = "lblAppName"
        Me.lblAppName.Size = New System.Drawing.Size(271, 20)
        Me.lblAppName.TabIndex = 9
        Me.lblAppName.Text = "U6 Editor vx.x"
        Me.lblAppName.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblCompany
        '
        Me.lblCompany.Location = New System.Drawing.Point(221, 134)
        Me.lblCompany.Name = "lblCompany"
        Me.lblCompany.Size = New System.Drawing.Size(271, 22)
        Me.lblCompany.TabIndex = 10
        Me.lblCompany.Text = "Programado por"
        Me.lblCompany.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblDescription
        '
        Me.lblDescription.Location = New System.Drawing.Point(221, 112)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(271, 18)
        Me.lblDescription.TabIndex = 11
        Me.lblDescription.Text = "Editor de objetos..."
        Me.lblDescription.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblCopyright
        '
        Me.lblCopyright.Location = New System.Drawing.Point(221, 156)
        Me.lblCopyright.Name = "lblCopyright"
        Me.lblCopyright.Size = New System.Drawing.Size(271, 20)
        Me.lblCopyright.TabIndex = 12
        Me.lblCopyright.Text = "Copyright"
        Me.lblCopyright.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'pbLogo
        '
        Me.pbLogo.Image = My.Resources.Resources.obvatia
        Me.pbLogo.Location = New System.Drawing.Point(341, 179)
        Me.pbLogo.Name = "pbLogo"
        Me.pbLogo.Size = New System.Drawing.Size(32, 32)
        Me.pbLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbLogo.TabIndex = 13
        Me.pbLogo.TabStop = False
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(516, 343)
        Me.Controls.Add(Me.pbLogo)
        Me.Controls.Add(Me.lblCopyright)
        Me.Controls.Add(Me.lblDescription)
        Me.Controls.Add(Me.lblCompany)
        Me.Controls.Add(Me.lblAppName)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnLoad)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.btnModify)
        Me.Controls.Add(Me.lblItemList)
        Me.Controls.Add(Me.tbItemName)
        Me.Controls.Add(Me.lblItemName)
        Me.Controls.Add(Me.lbItemsList)
        Me.Controls.Add(Me.lbIndexList)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmMain"
        Me.Text = "U6 Items Editor"
        CType(Me.pbLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbIndexList As System.Windows.Forms.ListBox
    Friend WithEvents lbItemsList As System.Windows.Forms.ListBox
    Friend WithEvents lblItemName As System.Windows.Forms.Label
    Friend WithEvents tbItemName As System.Windows.Forms.TextBox
    Friend WithEvents lblItemList As System.Windows.Forms.Label
    Friend WithEvents btnModify As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnLoad As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents lblAppName As System.Windows.Forms.Label
    Friend WithEvents lblCompany As System.Windows.Forms.Label
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents lblCopyright As System.Windows.Forms.Label
    Friend WithEvents dgSaveFile As System.Windows.Forms.SaveFileDialog
    Friend WithEvents dgOpenFile As System.Windows.Forms.OpenFileDialog
    Friend WithEvents pbLogo As System.Windows.Forms.PictureBox

End Class
