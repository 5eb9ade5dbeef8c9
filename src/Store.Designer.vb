<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Store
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
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.StoreName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StoreFQDN = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IISLocation = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Disabled = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Description = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.StoreName, Me.StoreFQDN, Me.IISLocation, Me.Disabled, Me.Description})
        Me.DataGridView1.Location = New System.Drawing.Point(12, 55)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(855, 267)
        Me.DataGridView1.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(23, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(399, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Specify the stores to be configured during Citrix Receiver installation (maximum " &
    "10). "
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(489, 13)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 4
        Me.Button1.Text = "Clear"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(609, 12)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 5
        Me.Button2.Text = "Close"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'StoreName
        '
        Me.StoreName.HeaderText = "Store Name"
        Me.StoreName.Name = "StoreName"
        Me.StoreName.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.StoreName.ToolTipText = "Defaults to store. This must match the name configured on the StoreFront Server."
        '
        'StoreFQDN
        '
        Me.StoreFQDN.HeaderText = "Store FQDN"
        Me.StoreFQDN.Name = "StoreFQDN"
        Me.StoreFQDN.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.StoreFQDN.ToolTipText = "The fully qualified domain name of the server hosting the store, with http or http" &
    "s prefix"
        Me.StoreFQDN.Width = 200
        '
        'IISLocation
        '
        Me.IISLocation.HeaderText = "IIS Store Path"
        Me.IISLocation.Name = "IISLocation"
        Me.IISLocation.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.IISLocation.ToolTipText = " the path to the store within IIS. The store URL must match the URL in StoreFront" &
    " provisioning files. The store URLs are of the form ""/Citrix/store"""
        Me.IISLocation.Width = 200
        '
        'Disabled
        '
        Me.Disabled.HeaderText = "Disabled Store"
        Me.Disabled.Name = "Disabled"
        Me.Disabled.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Disabled.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.Disabled.ToolTipText = "enables you to deliver disabled stores, giving users the choice of whether or not" &
    " they access them. When the store status is not specified, the default setting i" &
    "s On."
        '
        'Description
        '
        Me.Description.HeaderText = "Description"
        Me.Description.Name = "Description"
        Me.Description.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Description.ToolTipText = "An optional description of the store, such as HR App Store."
        Me.Description.Width = 200
        '
        'Store
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(881, 334)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.DataGridView1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Store"
        Me.Padding = New System.Windows.Forms.Padding(9)
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Stores"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents Label1 As Label
    Friend WithEvents Button1 As Button
    Friend WithEvents Button2 As Button
    Friend WithEvents StoreName As DataGridViewTextBoxColumn
    Friend WithEvents StoreFQDN As DataGridViewTextBoxColumn
    Friend WithEvents IISLocation As DataGridViewTextBoxColumn
    Friend WithEvents Disabled As DataGridViewCheckBoxColumn
    Friend WithEvents Description As DataGridViewTextBoxColumn
End Class
