Partial Class DGVFooter
    Inherits System.Windows.Forms.UserControl

    ''' <summary> 
    ''' Erforderliche Designervariable.
    ''' </summary>
    Private components As System.ComponentModel.IContainer = Nothing

    ''' <summary> 
    ''' Verwendete Ressourcen bereinigen.
    ''' </summary>
    ''' <param name="disposing">True, wenn verwaltete Ressourcen gelöscht werden sollen; andernfalls False.</param>
    Protected Overrides Sub Dispose(disposing As Boolean)
        If disposing AndAlso (Not components Is Nothing) Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private WithEvents dgvHead As DGVFooter.HeadDgv
    Private WithEvents dgvFoot As DataGridView
    Private lbFootTitel As Label
    Private lblSumme As Label

#Region "Vom Windows Form-Designer generierter Code"

    ''' <summary> 
    ''' Erforderliche Methode für die Designerunterstützung. 
    ''' Der Inhalt der Methode darf nicht mit dem Code-Editor geändert werden.
    ''' </summary>
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.dgvHead = New DGVFooter.HeadDgv()
        Me.dgvFoot = New System.Windows.Forms.DataGridView()
        Me.lbFootTitel = New System.Windows.Forms.Label()
        Me.lblSumme = New System.Windows.Forms.Label()
        CType(Me.dgvHead, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvFoot, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dgvHead
        '
        Me.dgvHead.AllowUserToAddRows = False
        Me.dgvHead.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvHead.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvHead.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvHead.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgvHead.Location = New System.Drawing.Point(0, 0)
        Me.dgvHead.Name = "dgvHead"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvHead.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvHead.Size = New System.Drawing.Size(454, 227)
        Me.dgvHead.TabIndex = 0
        '
        'dgvFoot
        '
        Me.dgvFoot.AllowUserToAddRows = False
        Me.dgvFoot.AllowUserToResizeColumns = False
        Me.dgvFoot.AllowUserToResizeRows = False
        Me.dgvFoot.Anchor = System.Windows.Forms.AnchorStyles.None
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvFoot.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.dgvFoot.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvFoot.ColumnHeadersVisible = False
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.dgvFoot.DefaultCellStyle = DataGridViewCellStyle5
        Me.dgvFoot.Location = New System.Drawing.Point(0, 226)
        Me.dgvFoot.Name = "dgvFoot"
        Me.dgvFoot.ReadOnly = True
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvFoot.RowHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.dgvFoot.RowHeadersVisible = False
        Me.dgvFoot.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.dgvFoot.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.dgvFoot.ShowEditingIcon = False
        Me.dgvFoot.Size = New System.Drawing.Size(454, 26)
        Me.dgvFoot.TabIndex = 1
        '
        'lbFootTitel
        '
        Me.lbFootTitel.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.lbFootTitel.AutoSize = True
        Me.lbFootTitel.Location = New System.Drawing.Point(201, 232)
        Me.lbFootTitel.Name = "lbFootTitel"
        Me.lbFootTitel.Size = New System.Drawing.Size(46, 13)
        Me.lbFootTitel.TabIndex = 2
        Me.lbFootTitel.Text = "Fußzeile"
        '
        'lblSumme
        '
        Me.lblSumme.Location = New System.Drawing.Point(1, 227)
        Me.lblSumme.Margin = New System.Windows.Forms.Padding(0)
        Me.lblSumme.MinimumSize = New System.Drawing.Size(25, 21)
        Me.lblSumme.Name = "lblSumme"
        Me.lblSumme.Size = New System.Drawing.Size(25, 25)
        Me.lblSumme.TabIndex = 3
        Me.lblSumme.Text = "Sum"
        Me.lblSumme.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DGVFooter
        '
        Me.Controls.Add(Me.lblSumme)
        Me.Controls.Add(Me.lbFootTitel)
        Me.Controls.Add(Me.dgvFoot)
        Me.Controls.Add(Me.dgvHead)
        Me.Name = "DGVFooter"
        Me.Size = New System.Drawing.Size(454, 252)
        CType(Me.dgvHead, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvFoot, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region

End Class
