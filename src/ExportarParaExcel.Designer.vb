<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class ExportarParaExcel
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
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.btnGerarRelatorio = New System.Windows.Forms.Button
        Me.GroupBoxDisplayType = New System.Windows.Forms.GroupBox
        Me.GroupBoxExportType = New System.Windows.Forms.GroupBox
        Me.btnExportar = New System.Windows.Forms.Button
        Me.RadioButtonExcel = New System.Windows.Forms.RadioButton
        Me.RadioButtonCrystal = New System.Windows.Forms.RadioButton
        Me.CrystalReportViewerExport = New CrystalDecisions.Windows.Forms.CrystalReportViewer
        Me.GroupBoxDisplayType.SuspendLayout()
        Me.GroupBoxExportType.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnGerarRelatorio
        '
        Me.btnGerarRelatorio.Location = New System.Drawing.Point(56, 32)
        Me.btnGerarRelatorio.Name = "btnGerarRelatorio"
        Me.btnGerarRelatorio.Size = New System.Drawing.Size(144, 32)
        Me.btnGerarRelatorio.TabIndex = 0
        Me.btnGerarRelatorio.Text = "&Gerar Relatório"
        Me.btnGerarRelatorio.UseVisualStyleBackColor = True
        '
        'GroupBoxDisplayType
        '
        Me.GroupBoxDisplayType.Controls.Add(Me.btnGerarRelatorio)
        Me.GroupBoxDisplayType.Location = New System.Drawing.Point(8, 0)
        Me.GroupBoxDisplayType.Name = "GroupBoxDisplayType"
        Me.GroupBoxDisplayType.Size = New System.Drawing.Size(256, 96)
        Me.GroupBoxDisplayType.TabIndex = 0
        Me.GroupBoxDisplayType.TabStop = False
        Me.GroupBoxDisplayType.Text = "Relatório"
        '
        'GroupBoxExportType
        '
        Me.GroupBoxExportType.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxExportType.Controls.Add(Me.btnExportar)
        Me.GroupBoxExportType.Controls.Add(Me.RadioButtonExcel)
        Me.GroupBoxExportType.Controls.Add(Me.RadioButtonCrystal)
        Me.GroupBoxExportType.Location = New System.Drawing.Point(272, 0)
        Me.GroupBoxExportType.Name = "GroupBoxExportType"
        Me.GroupBoxExportType.Size = New System.Drawing.Size(456, 96)
        Me.GroupBoxExportType.TabIndex = 1
        Me.GroupBoxExportType.TabStop = False
        Me.GroupBoxExportType.Text = "Tipo de Exportação"
        '
        'btnExportar
        '
        Me.btnExportar.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExportar.Location = New System.Drawing.Point(360, 56)
        Me.btnExportar.Name = "btnExportar"
        Me.btnExportar.Size = New System.Drawing.Size(88, 32)
        Me.btnExportar.TabIndex = 3
        Me.btnExportar.Text = "&Exportar"
        Me.btnExportar.UseVisualStyleBackColor = True
        '
        'RadioButtonExcel
        '
        Me.RadioButtonExcel.AutoSize = True
        Me.RadioButtonExcel.Location = New System.Drawing.Point(8, 43)
        Me.RadioButtonExcel.Name = "RadioButtonExcel"
        Me.RadioButtonExcel.Size = New System.Drawing.Size(105, 20)
        Me.RadioButtonExcel.TabIndex = 1
        Me.RadioButtonExcel.TabStop = True
        Me.RadioButtonExcel.Text = "&Objeto Excel "
        Me.RadioButtonExcel.UseVisualStyleBackColor = True
        '
        'RadioButtonCrystal
        '
        Me.RadioButtonCrystal.AutoSize = True
        Me.RadioButtonCrystal.Checked = True
        Me.RadioButtonCrystal.Location = New System.Drawing.Point(8, 21)
        Me.RadioButtonCrystal.Name = "RadioButtonCrystal"
        Me.RadioButtonCrystal.Size = New System.Drawing.Size(160, 20)
        Me.RadioButtonCrystal.TabIndex = 0
        Me.RadioButtonCrystal.TabStop = True
        Me.RadioButtonCrystal.Text = "&Método Crystal Report"
        Me.RadioButtonCrystal.UseVisualStyleBackColor = True
        '
        'CrystalReportViewerExport
        '
        Me.CrystalReportViewerExport.ActiveViewIndex = -1
        Me.CrystalReportViewerExport.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CrystalReportViewerExport.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.CrystalReportViewerExport.DisplayGroupTree = False
        Me.CrystalReportViewerExport.Location = New System.Drawing.Point(8, 104)
        Me.CrystalReportViewerExport.Name = "CrystalReportViewerExport"
        Me.CrystalReportViewerExport.SelectionFormula = ""
        Me.CrystalReportViewerExport.ShowCloseButton = False
        Me.CrystalReportViewerExport.ShowExportButton = False
        Me.CrystalReportViewerExport.ShowGroupTreeButton = False
        Me.CrystalReportViewerExport.Size = New System.Drawing.Size(720, 481)
        Me.CrystalReportViewerExport.TabIndex = 2
        Me.CrystalReportViewerExport.TabStop = False
        Me.CrystalReportViewerExport.ViewTimeSelectionFormula = ""
        '
        'ExportarParaExcel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(734, 593)
        Me.Controls.Add(Me.CrystalReportViewerExport)
        Me.Controls.Add(Me.GroupBoxExportType)
        Me.Controls.Add(Me.GroupBoxDisplayType)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(742, 627)
        Me.Name = "ExportarParaExcel"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Exportando dados para o Excel via código"
        Me.GroupBoxDisplayType.ResumeLayout(False)
        Me.GroupBoxExportType.ResumeLayout(False)
        Me.GroupBoxExportType.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnGerarRelatorio As System.Windows.Forms.Button
    Friend WithEvents GroupBoxDisplayType As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBoxExportType As System.Windows.Forms.GroupBox
    Friend WithEvents RadioButtonCrystal As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonExcel As System.Windows.Forms.RadioButton
    Friend WithEvents btnExportar As System.Windows.Forms.Button
    Friend WithEvents CrystalReportViewerExport As CrystalDecisions.Windows.Forms.CrystalReportViewer
End Class
