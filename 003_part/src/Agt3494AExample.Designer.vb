Partial Class Agt3494AExample
    Inherits System.Windows.Forms.Form

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    Friend WithEvents List1 As System.Windows.Forms.ListBox
    Friend WithEvents EndProg As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents SelectIO As System.Windows.Forms.Button
    Friend WithEvents DataLogger As AxAgt3494ALib.AxAgt3494A
    Friend WithEvents GetReadings As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Agt3494AExample))
        Me.List1 = New System.Windows.Forms.ListBox
        Me.GetReadings = New System.Windows.Forms.Button
        Me.EndProg = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.SelectIO = New System.Windows.Forms.Button
        Me.DataLogger = New AxAgt3494ALib.AxAgt3494A
        CType(Me.DataLogger, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'List1
        '
        Me.List1.Location = New System.Drawing.Point(16, 128)
        Me.List1.Name = "List1"
        Me.List1.Size = New System.Drawing.Size(336, 160)
        Me.List1.TabIndex = 0
        '
        'GetReadings
        '
        Me.GetReadings.Location = New System.Drawing.Point(136, 88)
        Me.GetReadings.Name = "GetReadings"
        Me.GetReadings.Size = New System.Drawing.Size(96, 32)
        Me.GetReadings.TabIndex = 0
        Me.GetReadings.Text = "Get Readings"
        '
        'EndProg
        '
        Me.EndProg.Location = New System.Drawing.Point(136, 304)
        Me.EndProg.Name = "EndProg"
        Me.EndProg.Size = New System.Drawing.Size(96, 32)
        Me.EndProg.TabIndex = 1
        Me.EndProg.Text = "Exit"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(24, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(320, 32)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Press ""Select I/O"" button to select the 34980A interface and  then click on ""Get" & _
        " Readings""."
        '
        'SelectIO
        '
        Me.SelectIO.Location = New System.Drawing.Point(136, 40)
        Me.SelectIO.Name = "SelectIO"
        Me.SelectIO.Size = New System.Drawing.Size(96, 32)
        Me.SelectIO.TabIndex = 27
        Me.SelectIO.Text = "Select I/O"
        '
        'DataLogger
        '
        Me.DataLogger.Enabled = True
        Me.DataLogger.Location = New System.Drawing.Point(24, 296)
        Me.DataLogger.Name = "DataLogger"
        Me.DataLogger.OcxState = CType(resources.GetObject("DataLogger.OcxState"), System.Windows.Forms.AxHost.State)
        Me.DataLogger.Size = New System.Drawing.Size(32, 32)
        Me.DataLogger.TabIndex = 28
        '
        'Agt3494AExample
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(368, 341)
        Me.Controls.Add(Me.DataLogger)
        Me.Controls.Add(Me.SelectIO)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.EndProg)
        Me.Controls.Add(Me.GetReadings)
        Me.Controls.Add(Me.List1)
        Me.Name = "Agt3494AExample"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Agt3494A Example"
        CType(Me.DataLogger, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
