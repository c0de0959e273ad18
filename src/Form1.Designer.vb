Partial Public Class Form1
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
    Friend WithEvents Data As System.Windows.Forms.DataGrid
    Friend WithEvents Title As System.Windows.Forms.Label
    Friend WithEvents ButtonGetData As System.Windows.Forms.Button
    Friend WithEvents ButtonGetChart As System.Windows.Forms.Button
    Friend WithEvents Years As System.Windows.Forms.ComboBox
    Friend WithEvents PictureContainer As System.Windows.Forms.PictureBox
    Friend WithEvents Status As System.Windows.Forms.StatusBar
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Data = New System.Windows.Forms.DataGrid
        Me.ButtonGetData = New System.Windows.Forms.Button
        Me.Status = New System.Windows.Forms.StatusBar
        Me.Years = New System.Windows.Forms.ComboBox
        Me.ButtonGetChart = New System.Windows.Forms.Button
        Me.Title = New System.Windows.Forms.Label
        Me.PictureContainer = New System.Windows.Forms.PictureBox
        CType(Me.Data, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Data
        '
        Me.Data.DataMember = ""
        Me.Data.HeaderForeColor = System.Drawing.SystemColors.ControlText
        Me.Data.Location = New System.Drawing.Point(8, 36)
        Me.Data.Name = "Data"
        Me.Data.ReadOnly = True
        Me.Data.Size = New System.Drawing.Size(128, 248)
        Me.Data.TabIndex = 13
        Me.Data.Visible = False
        '
        'ButtonGetData
        '
        Me.ButtonGetData.Location = New System.Drawing.Point(96, 4)
        Me.ButtonGetData.Name = "ButtonGetData"
        Me.ButtonGetData.Size = New System.Drawing.Size(88, 23)
        Me.ButtonGetData.TabIndex = 12
        Me.ButtonGetData.Text = "Get data..."
        '
        'Status
        '
        Me.Status.Location = New System.Drawing.Point(0, 295)
        Me.Status.Name = "Status"
        Me.Status.Size = New System.Drawing.Size(608, 22)
        Me.Status.TabIndex = 11
        '
        'Years
        '
        Me.Years.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Years.Location = New System.Drawing.Point(8, 4)
        Me.Years.Name = "Years"
        Me.Years.Size = New System.Drawing.Size(80, 21)
        Me.Years.TabIndex = 10
        '
        'ButtonGetChart
        '
        Me.ButtonGetChart.Location = New System.Drawing.Point(192, 4)
        Me.ButtonGetChart.Name = "ButtonGetChart"
        Me.ButtonGetChart.Size = New System.Drawing.Size(88, 23)
        Me.ButtonGetChart.TabIndex = 9
        Me.ButtonGetChart.Text = "Get chart..."
        '
        'Title
        '
        Me.Title.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.Title.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Title.Location = New System.Drawing.Point(296, 4)
        Me.Title.Name = "Title"
        Me.Title.Size = New System.Drawing.Size(304, 24)
        Me.Title.TabIndex = 8
        Me.Title.Text = "Sales Info"
        Me.Title.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PictureContainer
        '
        Me.PictureContainer.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.PictureContainer.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureContainer.Location = New System.Drawing.Point(8, 36)
        Me.PictureContainer.Name = "PictureContainer"
        Me.PictureContainer.Size = New System.Drawing.Size(592, 248)
        Me.PictureContainer.TabIndex = 7
        Me.PictureContainer.TabStop = False
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(608, 317)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Data, Me.ButtonGetData, Me.Status, Me.Years, Me.ButtonGetChart, Me.Title, Me.PictureContainer})
        Me.MinimumSize = New System.Drawing.Size(408, 288)
        Me.Name = "Form1"
        Me.Text = "Accessing Northwind Sales Remote Service..."
        CType(Me.Data, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
