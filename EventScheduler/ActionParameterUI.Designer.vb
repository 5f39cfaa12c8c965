<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ActionParameterUI
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ActionParameterUI))
        Me.BackPanel = New Lordelix.Forms.AlphaGradientPanel
        Me.ColorWithAlpha1 = New Lordelix.Forms.ColorWithAlpha
        Me.ColorWithAlpha2 = New Lordelix.Forms.ColorWithAlpha
        Me.Label1 = New System.Windows.Forms.Label
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.Cancel_Button = New Lordelix.Forms.GlassButton
        Me.OK_Button = New Lordelix.Forms.GlassButton
        Me.Properties = New Lordelix.Forms.PropertyGridEx
        Me.BackPanel.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        'BackPanel
        Me.BackPanel.BackColor = System.Drawing.Color.Transparent
        Me.BackPanel.Border = True
        Me.BackPanel.BorderColor = System.Drawing.Color.Navy
        Me.BackPanel.Colors.Add(Me.ColorWithAlpha1)
        Me.BackPanel.Colors.Add(Me.ColorWithAlpha2)
        Me.BackPanel.ContentPadding = New System.Windows.Forms.Padding(0)
        Me.BackPanel.Controls.Add(Me.Label1)
        Me.BackPanel.Controls.Add(Me.TableLayoutPanel1)
        Me.BackPanel.Controls.Add(Me.Properties)
        Me.BackPanel.CornerRadius = 8
        Me.BackPanel.Corners = CType((Lordelix.Forms.Corner.TopLeft Or Lordelix.Forms.Corner.BottomRight), Lordelix.Forms.Corner)
        Me.BackPanel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BackPanel.Gradient = True
        Me.BackPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.BackwardDiagonal
        Me.BackPanel.GradientOffset = 1.0!
        Me.BackPanel.GradientSize = New System.Drawing.Size(0, 0)
        Me.BackPanel.GradientWrapMode = System.Drawing.Drawing2D.WrapMode.TileFlipX
        Me.BackPanel.Grayscale = False
        Me.BackPanel.Image = CType(resources.GetObject("BackPanel.Image"), System.Drawing.Image)
        Me.BackPanel.ImageAlpha = 90
        Me.BackPanel.ImagePadding = New System.Windows.Forms.Padding(5)
        Me.BackPanel.ImagePosition = Lordelix.Forms.ImagePosition.TopRight
        Me.BackPanel.ImageSize = New System.Drawing.Size(32, 32)
        Me.BackPanel.Location = New System.Drawing.Point(0, 0)
        Me.BackPanel.Name = "BackPanel"
        Me.BackPanel.Rounded = True
        Me.BackPanel.Size = New System.Drawing.Size(294, 340)
        Me.BackPanel.TabIndex = 2
        'ColorWithAlpha1
        Me.ColorWithAlpha1.Alpha = 255
        Me.ColorWithAlpha1.Color = System.Drawing.SystemColors.Desktop
        Me.ColorWithAlpha1.Parent = Me.BackPanel
        'ColorWithAlpha2
        Me.ColorWithAlpha2.Alpha = 255
        Me.ColorWithAlpha2.Color = System.Drawing.Color.WhiteSmoke
        Me.ColorWithAlpha2.Parent = Me.BackPanel
        'Label1
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(15, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(232, 19)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Configure your action here:"
        'TableLayoutPanel1
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(139, 304)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(139, 29)
        Me.TableLayoutPanel1.TabIndex = 2
        'Cancel_Button
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(72, 3)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(64, 23)
        Me.Cancel_Button.TabIndex = 3
        Me.Cancel_Button.Text = "&Cancel"
        'OK_Button
        Me.OK_Button.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.OK_Button.Location = New System.Drawing.Point(3, 3)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(63, 23)
        Me.OK_Button.TabIndex = 3
        Me.OK_Button.Text = "&OK"
        'Properties
        Me.Properties.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Properties.DocCommentDescription.AccessibleName = ""
        Me.Properties.DocCommentDescription.AutoEllipsis = True
        Me.Properties.DocCommentDescription.Cursor = System.Windows.Forms.Cursors.Default
        Me.Properties.DocCommentDescription.Location = New System.Drawing.Point(3, 19)
        Me.Properties.DocCommentDescription.Name = ""
        Me.Properties.DocCommentDescription.Size = New System.Drawing.Size(251, 36)
        Me.Properties.DocCommentDescription.TabIndex = 1
        Me.Properties.DocCommentImage = Nothing
        Me.Properties.DocCommentTitle.Cursor = System.Windows.Forms.Cursors.Default
        Me.Properties.DocCommentTitle.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Properties.DocCommentTitle.Location = New System.Drawing.Point(3, 3)
        Me.Properties.DocCommentTitle.Name = ""
        Me.Properties.DocCommentTitle.Size = New System.Drawing.Size(251, 16)
        Me.Properties.DocCommentTitle.TabIndex = 0
        Me.Properties.DocCommentTitle.UseMnemonic = False
        Me.Properties.Location = New System.Drawing.Point(19, 47)
        Me.Properties.Name = "Properties"
        Me.Properties.SelectedObject = resources.GetObject("Properties.SelectedObject")
        Me.Properties.ShowCustomProperties = True
        Me.Properties.Size = New System.Drawing.Size(257, 252)
        Me.Properties.TabIndex = 1
        Me.Properties.ToolStrip.AccessibleName = "ToolBar"
        Me.Properties.ToolStrip.AccessibleRole = System.Windows.Forms.AccessibleRole.ToolBar
        Me.Properties.ToolStrip.AllowMerge = False
        Me.Properties.ToolStrip.AutoSize = False
        Me.Properties.ToolStrip.CanOverflow = False
        Me.Properties.ToolStrip.Dock = System.Windows.Forms.DockStyle.None
        Me.Properties.ToolStrip.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.Properties.ToolStrip.Location = New System.Drawing.Point(0, 1)
        Me.Properties.ToolStrip.Name = ""
        Me.Properties.ToolStrip.Padding = New System.Windows.Forms.Padding(2, 0, 1, 0)
        Me.Properties.ToolStrip.Size = New System.Drawing.Size(257, 25)
        Me.Properties.ToolStrip.TabIndex = 1
        Me.Properties.ToolStrip.TabStop = True
        Me.Properties.ToolStrip.Text = "PropertyGridToolBar"
        'ActionParameterUI
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DimGray
        Me.ClientSize = New System.Drawing.Size(294, 340)
        Me.Controls.Add(Me.BackPanel)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ActionParameterUI"
        Me.Opacity = 0.95
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Action Settings"
        Me.TransparencyKey = System.Drawing.Color.DimGray
        Me.BackPanel.ResumeLayout(False)
        Me.BackPanel.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BackPanel As Lordelix.Forms.AlphaGradientPanel
    Friend WithEvents ColorWithAlpha1 As Lordelix.Forms.ColorWithAlpha
    Friend WithEvents ColorWithAlpha2 As Lordelix.Forms.ColorWithAlpha
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Properties As Lordelix.Forms.PropertyGridEx
    Friend WithEvents Cancel_Button As Lordelix.Forms.GlassButton
    Friend WithEvents OK_Button As Lordelix.Forms.GlassButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
