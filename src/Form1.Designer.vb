<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.uxOperacionesTabControl = New System.Windows.Forms.TabControl()
        Me.uxSolicitudTabPage = New System.Windows.Forms.TabPage()
        Me.uxTableLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
        Me.uxContenidoSolicitudTextBox = New System.Windows.Forms.TextBox()
        Me.uxRespuestaSolicitudTextBox = New System.Windows.Forms.TextBox()
        Me.label2 = New System.Windows.Forms.Label()
        Me.label3 = New System.Windows.Forms.Label()
        Me.uxEnviarSolicitudButton = New System.Windows.Forms.Button()
        Me.uxCargarSolicitudButton = New System.Windows.Forms.Button()
        Me.uxRutaArchivoSolicitudTextBox = New System.Windows.Forms.TextBox()
        Me.label1 = New System.Windows.Forms.Label()
        Me.uxCancelacionTabPage = New System.Windows.Forms.TabPage()
        Me.uxEnviarCancelacionButton = New System.Windows.Forms.Button()
        Me.uxTableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.label5 = New System.Windows.Forms.Label()
        Me.label6 = New System.Windows.Forms.Label()
        Me.uxContenidoCancelacionTextBox = New System.Windows.Forms.TextBox()
        Me.uxRespuestaCancelacionTextBox = New System.Windows.Forms.TextBox()
        Me.uxCargarCancelacionButton = New System.Windows.Forms.Button()
        Me.uxRutaCancelacionTextBox = New System.Windows.Forms.TextBox()
        Me.label4 = New System.Windows.Forms.Label()
        Me.uxSolicitudOpenFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.uxCancelacionOpenFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.uxOperacionesTabControl.SuspendLayout()
        Me.uxSolicitudTabPage.SuspendLayout()
        Me.uxTableLayoutPanel.SuspendLayout()
        Me.uxCancelacionTabPage.SuspendLayout()
        Me.uxTableLayoutPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'uxOperacionesTabControl
        '
        Me.uxOperacionesTabControl.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.uxOperacionesTabControl.Controls.Add(Me.uxSolicitudTabPage)
        Me.uxOperacionesTabControl.Controls.Add(Me.uxCancelacionTabPage)
        Me.uxOperacionesTabControl.Location = New System.Drawing.Point(13, 13)
        Me.uxOperacionesTabControl.Name = "uxOperacionesTabControl"
        Me.uxOperacionesTabControl.SelectedIndex = 0
        Me.uxOperacionesTabControl.Size = New System.Drawing.Size(559, 437)
        Me.uxOperacionesTabControl.TabIndex = 1
        '
        'uxSolicitudTabPage
        '
        Me.uxSolicitudTabPage.Controls.Add(Me.uxTableLayoutPanel)
        Me.uxSolicitudTabPage.Controls.Add(Me.uxEnviarSolicitudButton)
        Me.uxSolicitudTabPage.Controls.Add(Me.uxCargarSolicitudButton)
        Me.uxSolicitudTabPage.Controls.Add(Me.uxRutaArchivoSolicitudTextBox)
        Me.uxSolicitudTabPage.Controls.Add(Me.label1)
        Me.uxSolicitudTabPage.Location = New System.Drawing.Point(4, 22)
        Me.uxSolicitudTabPage.Name = "uxSolicitudTabPage"
        Me.uxSolicitudTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.uxSolicitudTabPage.Size = New System.Drawing.Size(551, 411)
        Me.uxSolicitudTabPage.TabIndex = 0
        Me.uxSolicitudTabPage.Text = "Solicitud de CFDI"
        Me.uxSolicitudTabPage.UseVisualStyleBackColor = True
        '
        'uxTableLayoutPanel
        '
        Me.uxTableLayoutPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.uxTableLayoutPanel.ColumnCount = 2
        Me.uxTableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.uxTableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.uxTableLayoutPanel.Controls.Add(Me.uxContenidoSolicitudTextBox, 0, 1)
        Me.uxTableLayoutPanel.Controls.Add(Me.uxRespuestaSolicitudTextBox, 1, 1)
        Me.uxTableLayoutPanel.Controls.Add(Me.label2, 0, 0)
        Me.uxTableLayoutPanel.Controls.Add(Me.label3, 1, 0)
        Me.uxTableLayoutPanel.Location = New System.Drawing.Point(6, 51)
        Me.uxTableLayoutPanel.Name = "uxTableLayoutPanel"
        Me.uxTableLayoutPanel.RowCount = 2
        Me.uxTableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.uxTableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.uxTableLayoutPanel.Size = New System.Drawing.Size(539, 328)
        Me.uxTableLayoutPanel.TabIndex = 7
        '
        'uxContenidoSolicitudTextBox
        '
        Me.uxContenidoSolicitudTextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.uxContenidoSolicitudTextBox.Location = New System.Drawing.Point(3, 23)
        Me.uxContenidoSolicitudTextBox.Multiline = True
        Me.uxContenidoSolicitudTextBox.Name = "uxContenidoSolicitudTextBox"
        Me.uxContenidoSolicitudTextBox.ReadOnly = True
        Me.uxContenidoSolicitudTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.uxContenidoSolicitudTextBox.Size = New System.Drawing.Size(263, 302)
        Me.uxContenidoSolicitudTextBox.TabIndex = 3
        '
        'uxRespuestaSolicitudTextBox
        '
        Me.uxRespuestaSolicitudTextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.uxRespuestaSolicitudTextBox.Location = New System.Drawing.Point(272, 23)
        Me.uxRespuestaSolicitudTextBox.Multiline = True
        Me.uxRespuestaSolicitudTextBox.Name = "uxRespuestaSolicitudTextBox"
        Me.uxRespuestaSolicitudTextBox.ReadOnly = True
        Me.uxRespuestaSolicitudTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.uxRespuestaSolicitudTextBox.Size = New System.Drawing.Size(264, 302)
        Me.uxRespuestaSolicitudTextBox.TabIndex = 6
        '
        'label2
        '
        Me.label2.AutoSize = True
        Me.label2.Location = New System.Drawing.Point(3, 0)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(113, 13)
        Me.label2.TabIndex = 4
        Me.label2.Text = "Contenido del archivo:"
        '
        'label3
        '
        Me.label3.AutoSize = True
        Me.label3.Location = New System.Drawing.Point(272, 0)
        Me.label3.Name = "label3"
        Me.label3.Size = New System.Drawing.Size(61, 13)
        Me.label3.TabIndex = 7
        Me.label3.Text = "Respuesta:"
        '
        'uxEnviarSolicitudButton
        '
        Me.uxEnviarSolicitudButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uxEnviarSolicitudButton.Location = New System.Drawing.Point(470, 385)
        Me.uxEnviarSolicitudButton.Name = "uxEnviarSolicitudButton"
        Me.uxEnviarSolicitudButton.Size = New System.Drawing.Size(75, 23)
        Me.uxEnviarSolicitudButton.TabIndex = 5
        Me.uxEnviarSolicitudButton.Text = "Enviar"
        Me.uxEnviarSolicitudButton.UseVisualStyleBackColor = True
        '
        'uxCargarSolicitudButton
        '
        Me.uxCargarSolicitudButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uxCargarSolicitudButton.Location = New System.Drawing.Point(515, 22)
        Me.uxCargarSolicitudButton.Name = "uxCargarSolicitudButton"
        Me.uxCargarSolicitudButton.Size = New System.Drawing.Size(30, 23)
        Me.uxCargarSolicitudButton.TabIndex = 2
        Me.uxCargarSolicitudButton.Text = "..."
        Me.uxCargarSolicitudButton.UseVisualStyleBackColor = True
        '
        'uxRutaArchivoSolicitudTextBox
        '
        Me.uxRutaArchivoSolicitudTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uxRutaArchivoSolicitudTextBox.Location = New System.Drawing.Point(7, 24)
        Me.uxRutaArchivoSolicitudTextBox.Name = "uxRutaArchivoSolicitudTextBox"
        Me.uxRutaArchivoSolicitudTextBox.ReadOnly = True
        Me.uxRutaArchivoSolicitudTextBox.Size = New System.Drawing.Size(502, 20)
        Me.uxRutaArchivoSolicitudTextBox.TabIndex = 1
        '
        'label1
        '
        Me.label1.AutoSize = True
        Me.label1.Location = New System.Drawing.Point(7, 7)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(336, 13)
        Me.label1.TabIndex = 0
        Me.label1.Text = "Seleccione el comprobante CFDI para solicitar el Timbre Fiscal Digital:"
        '
        'uxCancelacionTabPage
        '
        Me.uxCancelacionTabPage.Controls.Add(Me.uxEnviarCancelacionButton)
        Me.uxCancelacionTabPage.Controls.Add(Me.uxTableLayoutPanel2)
        Me.uxCancelacionTabPage.Controls.Add(Me.uxCargarCancelacionButton)
        Me.uxCancelacionTabPage.Controls.Add(Me.uxRutaCancelacionTextBox)
        Me.uxCancelacionTabPage.Controls.Add(Me.label4)
        Me.uxCancelacionTabPage.Location = New System.Drawing.Point(4, 22)
        Me.uxCancelacionTabPage.Name = "uxCancelacionTabPage"
        Me.uxCancelacionTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.uxCancelacionTabPage.Size = New System.Drawing.Size(551, 411)
        Me.uxCancelacionTabPage.TabIndex = 1
        Me.uxCancelacionTabPage.Text = "Cancelación de CFDI"
        Me.uxCancelacionTabPage.UseVisualStyleBackColor = True
        '
        'uxEnviarCancelacionButton
        '
        Me.uxEnviarCancelacionButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uxEnviarCancelacionButton.Location = New System.Drawing.Point(470, 382)
        Me.uxEnviarCancelacionButton.Name = "uxEnviarCancelacionButton"
        Me.uxEnviarCancelacionButton.Size = New System.Drawing.Size(75, 23)
        Me.uxEnviarCancelacionButton.TabIndex = 4
        Me.uxEnviarCancelacionButton.Text = "Enviar"
        Me.uxEnviarCancelacionButton.UseVisualStyleBackColor = True
        '
        'uxTableLayoutPanel2
        '
        Me.uxTableLayoutPanel2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uxTableLayoutPanel2.ColumnCount = 2
        Me.uxTableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.uxTableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.uxTableLayoutPanel2.Controls.Add(Me.label5, 0, 0)
        Me.uxTableLayoutPanel2.Controls.Add(Me.label6, 1, 0)
        Me.uxTableLayoutPanel2.Controls.Add(Me.uxContenidoCancelacionTextBox, 0, 1)
        Me.uxTableLayoutPanel2.Controls.Add(Me.uxRespuestaCancelacionTextBox, 1, 1)
        Me.uxTableLayoutPanel2.Location = New System.Drawing.Point(7, 51)
        Me.uxTableLayoutPanel2.Name = "uxTableLayoutPanel2"
        Me.uxTableLayoutPanel2.RowCount = 2
        Me.uxTableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.uxTableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.uxTableLayoutPanel2.Size = New System.Drawing.Size(538, 325)
        Me.uxTableLayoutPanel2.TabIndex = 3
        '
        'label5
        '
        Me.label5.AutoSize = True
        Me.label5.Location = New System.Drawing.Point(3, 0)
        Me.label5.Name = "label5"
        Me.label5.Size = New System.Drawing.Size(113, 13)
        Me.label5.TabIndex = 0
        Me.label5.Text = "Contenido del archivo:"
        '
        'label6
        '
        Me.label6.AutoSize = True
        Me.label6.Location = New System.Drawing.Point(272, 0)
        Me.label6.Name = "label6"
        Me.label6.Size = New System.Drawing.Size(61, 13)
        Me.label6.TabIndex = 1
        Me.label6.Text = "Respuesta:"
        '
        'uxContenidoCancelacionTextBox
        '
        Me.uxContenidoCancelacionTextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.uxContenidoCancelacionTextBox.Location = New System.Drawing.Point(3, 23)
        Me.uxContenidoCancelacionTextBox.Multiline = True
        Me.uxContenidoCancelacionTextBox.Name = "uxContenidoCancelacionTextBox"
        Me.uxContenidoCancelacionTextBox.ReadOnly = True
        Me.uxContenidoCancelacionTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.uxContenidoCancelacionTextBox.Size = New System.Drawing.Size(263, 299)
        Me.uxContenidoCancelacionTextBox.TabIndex = 2
        '
        'uxRespuestaCancelacionTextBox
        '
        Me.uxRespuestaCancelacionTextBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.uxRespuestaCancelacionTextBox.Location = New System.Drawing.Point(272, 23)
        Me.uxRespuestaCancelacionTextBox.Multiline = True
        Me.uxRespuestaCancelacionTextBox.Name = "uxRespuestaCancelacionTextBox"
        Me.uxRespuestaCancelacionTextBox.ReadOnly = True
        Me.uxRespuestaCancelacionTextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.uxRespuestaCancelacionTextBox.Size = New System.Drawing.Size(263, 299)
        Me.uxRespuestaCancelacionTextBox.TabIndex = 3
        '
        'uxCargarCancelacionButton
        '
        Me.uxCargarCancelacionButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uxCargarCancelacionButton.Location = New System.Drawing.Point(512, 22)
        Me.uxCargarCancelacionButton.Name = "uxCargarCancelacionButton"
        Me.uxCargarCancelacionButton.Size = New System.Drawing.Size(33, 23)
        Me.uxCargarCancelacionButton.TabIndex = 2
        Me.uxCargarCancelacionButton.Text = "..."
        Me.uxCargarCancelacionButton.UseVisualStyleBackColor = True
        '
        'uxRutaCancelacionTextBox
        '
        Me.uxRutaCancelacionTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.uxRutaCancelacionTextBox.Location = New System.Drawing.Point(7, 24)
        Me.uxRutaCancelacionTextBox.Name = "uxRutaCancelacionTextBox"
        Me.uxRutaCancelacionTextBox.ReadOnly = True
        Me.uxRutaCancelacionTextBox.Size = New System.Drawing.Size(499, 20)
        Me.uxRutaCancelacionTextBox.TabIndex = 1
        '
        'label4
        '
        Me.label4.AutoSize = True
        Me.label4.Location = New System.Drawing.Point(7, 7)
        Me.label4.Name = "label4"
        Me.label4.Size = New System.Drawing.Size(381, 13)
        Me.label4.TabIndex = 0
        Me.label4.Text = "Seleccione el archivo XML de solicitud de cancelación de comprobantes CFDI:"
        '
        'uxSolicitudOpenFileDialog
        '
        Me.uxSolicitudOpenFileDialog.Filter = "Archivos XML|*.xml"
        Me.uxSolicitudOpenFileDialog.Title = "Seleccione un archivo XML de comprobante CFDI"
        '
        'uxCancelacionOpenFileDialog
        '
        Me.uxCancelacionOpenFileDialog.Filter = "Archivos XML|*.xml"
        Me.uxCancelacionOpenFileDialog.Title = "Seleccione el archivo XML de solicitud de cancelación"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(584, 462)
        Me.Controls.Add(Me.uxOperacionesTabControl)
        Me.Name = "Form1"
        Me.Text = "Form1"
        Me.uxOperacionesTabControl.ResumeLayout(False)
        Me.uxSolicitudTabPage.ResumeLayout(False)
        Me.uxSolicitudTabPage.PerformLayout()
        Me.uxTableLayoutPanel.ResumeLayout(False)
        Me.uxTableLayoutPanel.PerformLayout()
        Me.uxCancelacionTabPage.ResumeLayout(False)
        Me.uxCancelacionTabPage.PerformLayout()
        Me.uxTableLayoutPanel2.ResumeLayout(False)
        Me.uxTableLayoutPanel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents uxOperacionesTabControl As System.Windows.Forms.TabControl
    Private WithEvents uxSolicitudTabPage As System.Windows.Forms.TabPage
    Private WithEvents uxTableLayoutPanel As System.Windows.Forms.TableLayoutPanel
    Private WithEvents uxContenidoSolicitudTextBox As System.Windows.Forms.TextBox
    Private WithEvents uxRespuestaSolicitudTextBox As System.Windows.Forms.TextBox
    Private WithEvents label2 As System.Windows.Forms.Label
    Private WithEvents label3 As System.Windows.Forms.Label
    Private WithEvents uxEnviarSolicitudButton As System.Windows.Forms.Button
    Private WithEvents uxCargarSolicitudButton As System.Windows.Forms.Button
    Private WithEvents uxRutaArchivoSolicitudTextBox As System.Windows.Forms.TextBox
    Private WithEvents label1 As System.Windows.Forms.Label
    Private WithEvents uxCancelacionTabPage As System.Windows.Forms.TabPage
    Private WithEvents uxEnviarCancelacionButton As System.Windows.Forms.Button
    Private WithEvents uxTableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Private WithEvents label5 As System.Windows.Forms.Label
    Private WithEvents label6 As System.Windows.Forms.Label
    Private WithEvents uxContenidoCancelacionTextBox As System.Windows.Forms.TextBox
    Private WithEvents uxRespuestaCancelacionTextBox As System.Windows.Forms.TextBox
    Private WithEvents uxCargarCancelacionButton As System.Windows.Forms.Button
    Private WithEvents uxRutaCancelacionTextBox As System.Windows.Forms.TextBox
    Private WithEvents label4 As System.Windows.Forms.Label
    Private WithEvents uxSolicitudOpenFileDialog As System.Windows.Forms.OpenFileDialog
    Private WithEvents uxCancelacionOpenFileDialog As System.Windows.Forms.OpenFileDialog
End Class
