<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Main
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
        Me.tlv = New System.Windows.Forms.ListView()
        Me.chName = New System.Windows.Forms.ColumnHeader()
        Me.chFolder = New System.Windows.Forms.ColumnHeader()
        Me.chPages = New System.Windows.Forms.ColumnHeader()
        Me.chSize = New System.Windows.Forms.ColumnHeader()
        Me.chStatus = New System.Windows.Forms.ColumnHeader()
        Me.bAbout = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'tlv
        '
        Me.tlv.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tlv.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.chName, Me.chFolder, Me.chPages, Me.chSize, Me.chStatus})
        Me.tlv.FullRowSelect = True
        Me.tlv.HideSelection = False
        Me.tlv.Location = New System.Drawing.Point(9, 9)
        Me.tlv.MultiSelect = False
        Me.tlv.Name = "tlv"
        Me.tlv.ShowItemToolTips = True
        Me.tlv.Size = New System.Drawing.Size(602, 250)
        Me.tlv.TabIndex = 0
        Me.tlv.UseCompatibleStateImageBehavior = False
        Me.tlv.View = System.Windows.Forms.View.Details
        '
        'chName
        '
        Me.chName.Text = "File Name"
        Me.chName.Width = 160
        '
        'chFolder
        '
        Me.chFolder.Text = "Folder"
        Me.chFolder.Width = 200
        '
        'chPages
        '
        Me.chPages.Text = "Pages"
        '
        'chSize
        '
        Me.chSize.Text = "Size"
        Me.chSize.Width = 70
        '
        'chStatus
        '
        Me.chStatus.Text = "Status"
        Me.chStatus.Width = 108
        '
        'bAbout
        '
        Me.bAbout.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.bAbout.Location = New System.Drawing.Point(471, 268)
        Me.bAbout.Name = "bAbout"
        Me.bAbout.Size = New System.Drawing.Size(140, 27)
        Me.bAbout.TabIndex = 1
        Me.bAbout.Text = "About PDF to DOC"
        Me.bAbout.UseVisualStyleBackColor = True
        '
        'Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(620, 304)
        Me.Controls.Add(Me.bAbout)
        Me.Controls.Add(Me.tlv)
        Me.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.Name = "Main"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "PDF to DOC"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tlv As System.Windows.Forms.ListView
    Friend WithEvents chName As System.Windows.Forms.ColumnHeader
    Friend WithEvents chFolder As System.Windows.Forms.ColumnHeader
    Friend WithEvents chPages As System.Windows.Forms.ColumnHeader
    Friend WithEvents chSize As System.Windows.Forms.ColumnHeader
    Friend WithEvents chStatus As System.Windows.Forms.ColumnHeader
    Friend WithEvents bAbout As System.Windows.Forms.Button
End Class
