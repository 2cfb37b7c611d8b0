<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TagListForm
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
        Me.TagsListBox = New System.Windows.Forms.ListBox()
        Me.SuspendLayout()
        '
        'TagsListBox
        '
        Me.TagsListBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TagsListBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TagsListBox.Items.AddRange(New Object() {"<html>", "<head>", "<title>", "<link>", "<body>", "<h1> ... <h6>", "<p>", "<br>", "<hr>", "<a>", "<img>", "<div>", "<span>", "<b>", "<i>", "<ul>", "<ol>", "<li>", "<table>", "<tr>", "<th>", "<td>", "<form>", "<input>"})
        Me.TagsListBox.Location = New System.Drawing.Point(0, 0)
        Me.TagsListBox.Name = "TagsListBox"
        Me.TagsListBox.Size = New System.Drawing.Size(184, 362)
        Me.TagsListBox.TabIndex = 0
        '
        'TagListForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(184, 362)
        Me.Controls.Add(Me.TagsListBox)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Name = "TagListForm"
        Me.ShowInTaskbar = False
        Me.Text = "Tag List"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TagsListBox As System.Windows.Forms.ListBox
End Class
