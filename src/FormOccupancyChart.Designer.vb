<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FormOccupancyChart
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormOccupancyChart))
        Me.C1ChartRoomOccupancy = New C1.Win.C1Chart.C1Chart()
        Me.SalonAndSpaDb2DataSet = New Salon_and_Spa_Studio_2019.SalonAndSpaDb2DataSet()
        Me.TblRoomOccupancyBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.TblRoomOccupancyTableAdapter = New Salon_and_Spa_Studio_2019.SalonAndSpaDb2DataSetTableAdapters.tblRoomOccupancyTableAdapter()
        CType(Me.C1ChartRoomOccupancy, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SalonAndSpaDb2DataSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TblRoomOccupancyBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'C1ChartRoomOccupancy
        '
        Me.C1ChartRoomOccupancy.DataSource = Me.TblRoomOccupancyBindingSource
        Me.C1ChartRoomOccupancy.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1ChartRoomOccupancy.Location = New System.Drawing.Point(0, 0)
        Me.C1ChartRoomOccupancy.Name = "C1ChartRoomOccupancy"
        Me.C1ChartRoomOccupancy.PropBag = resources.GetString("C1ChartRoomOccupancy.PropBag")
        Me.C1ChartRoomOccupancy.Size = New System.Drawing.Size(1539, 911)
        Me.C1ChartRoomOccupancy.TabIndex = 0
        '
        'SalonAndSpaDb2DataSet
        '
        Me.SalonAndSpaDb2DataSet.DataSetName = "SalonAndSpaDb2DataSet"
        Me.SalonAndSpaDb2DataSet.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'TblRoomOccupancyBindingSource
        '
        Me.TblRoomOccupancyBindingSource.DataMember = "tblRoomOccupancy"
        Me.TblRoomOccupancyBindingSource.DataSource = Me.SalonAndSpaDb2DataSet
        '
        'TblRoomOccupancyTableAdapter
        '
        Me.TblRoomOccupancyTableAdapter.ClearBeforeFill = True
        '
        'FormOccupancyChart
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(12.0!, 25.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1539, 911)
        Me.Controls.Add(Me.C1ChartRoomOccupancy)
        Me.Name = "FormOccupancyChart"
        Me.Text = "FormOccupancyChart"
        CType(Me.C1ChartRoomOccupancy, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SalonAndSpaDb2DataSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TblRoomOccupancyBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents C1ChartRoomOccupancy As C1.Win.C1Chart.C1Chart
    Friend WithEvents SalonAndSpaDb2DataSet As SalonAndSpaDb2DataSet
    Friend WithEvents TblRoomOccupancyBindingSource As BindingSource
    Friend WithEvents TblRoomOccupancyTableAdapter As SalonAndSpaDb2DataSetTableAdapters.tblRoomOccupancyTableAdapter
End Class
