Partial Class Form1
    Inherits System.Windows.Forms.Form

    Friend WithEvents cmbExpression As System.Windows.Forms.ComboBox
    Friend WithEvents btnEmployesNY As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnTop3Employes As System.Windows.Forms.Button
    Friend WithEvents btnEvaluer As System.Windows.Forms.Button
    Friend WithEvents txtResultEval As System.Windows.Forms.TextBox
    Friend WithEvents txtResultSelect As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnEmployesMieuxPayes As System.Windows.Forms.Button
    Friend WithEvents btnEmployesCDI As System.Windows.Forms.Button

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
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.txtResultEval = New System.Windows.Forms.TextBox
        Me.btnEvaluer = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.btnEmployesNY = New System.Windows.Forms.Button
        Me.btnTop3Employes = New System.Windows.Forms.Button
        Me.btnEmployesMieuxPayes = New System.Windows.Forms.Button
        Me.btnEmployesCDI = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtResultSelect = New System.Windows.Forms.TextBox
        Me.cmbExpression = New System.Windows.Forms.ComboBox
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.AddRange(New System.Windows.Forms.Control() {Me.cmbExpression, Me.txtResultEval, Me.btnEvaluer, Me.Label2, Me.Label1})
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(776, 120)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Evaluation d'expressions XPath"
        '
        'txtResultEval
        '
        Me.txtResultEval.Location = New System.Drawing.Point(232, 80)
        Me.txtResultEval.Name = "txtResultEval"
        Me.txtResultEval.ReadOnly = True
        Me.txtResultEval.Size = New System.Drawing.Size(440, 29)
        Me.txtResultEval.TabIndex = 4
        Me.txtResultEval.Text = ""
        '
        'btnEvaluer
        '
        Me.btnEvaluer.Location = New System.Drawing.Point(680, 48)
        Me.btnEvaluer.Name = "btnEvaluer"
        Me.btnEvaluer.Size = New System.Drawing.Size(88, 29)
        Me.btnEvaluer.TabIndex = 3
        Me.btnEvaluer.Text = "&Evaluer"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 80)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(224, 23)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Résultat de l'expression :"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 51)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(176, 23)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Expression XPath : "
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.AddRange(New System.Windows.Forms.Control() {Me.btnEmployesNY, Me.btnTop3Employes, Me.btnEmployesMieuxPayes, Me.btnEmployesCDI, Me.Label3, Me.txtResultSelect})
        Me.GroupBox2.Location = New System.Drawing.Point(8, 144)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(776, 416)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Sélection de noeuds avec XPath"
        '
        'btnEmployesNY
        '
        Me.btnEmployesNY.Location = New System.Drawing.Point(592, 32)
        Me.btnEmployesNY.Name = "btnEmployesNY"
        Me.btnEmployesNY.Size = New System.Drawing.Size(176, 32)
        Me.btnEmployesNY.TabIndex = 5
        Me.btnEmployesNY.Text = "Employés de &NY"
        '
        'btnTop3Employes
        '
        Me.btnTop3Employes.Location = New System.Drawing.Point(456, 32)
        Me.btnTop3Employes.Name = "btnTop3Employes"
        Me.btnTop3Employes.Size = New System.Drawing.Size(128, 32)
        Me.btnTop3Employes.TabIndex = 4
        Me.btnTop3Employes.Text = "3 &Premiers"
        '
        'btnEmployesMieuxPayes
        '
        Me.btnEmployesMieuxPayes.Location = New System.Drawing.Point(192, 32)
        Me.btnEmployesMieuxPayes.Name = "btnEmployesMieuxPayes"
        Me.btnEmployesMieuxPayes.Size = New System.Drawing.Size(256, 32)
        Me.btnEmployesMieuxPayes.TabIndex = 3
        Me.btnEmployesMieuxPayes.Text = "Employés les mieux payés"
        '
        'btnEmployesCDI
        '
        Me.btnEmployesCDI.Location = New System.Drawing.Point(8, 32)
        Me.btnEmployesCDI.Name = "btnEmployesCDI"
        Me.btnEmployesCDI.Size = New System.Drawing.Size(176, 32)
        Me.btnEmployesCDI.TabIndex = 2
        Me.btnEmployesCDI.Text = "Employés en &CDI"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 80)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(216, 23)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Résultat de la sélection"
        '
        'txtResultSelect
        '
        Me.txtResultSelect.Location = New System.Drawing.Point(8, 112)
        Me.txtResultSelect.Multiline = True
        Me.txtResultSelect.Name = "txtResultSelect"
        Me.txtResultSelect.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtResultSelect.Size = New System.Drawing.Size(760, 296)
        Me.txtResultSelect.TabIndex = 0
        Me.txtResultSelect.Text = ""
        '
        'cmbExpression
        '
        Me.cmbExpression.Items.AddRange(New Object() {"count(/employees/employee)", "sum(/employees/employee/salary/basic) div count(/employees/employee)"})
        Me.cmbExpression.Location = New System.Drawing.Point(232, 48)
        Me.cmbExpression.Name = "cmbExpression"
        Me.cmbExpression.Size = New System.Drawing.Size(440, 32)
        Me.cmbExpression.TabIndex = 5
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(9, 22)
        Me.ClientSize = New System.Drawing.Size(792, 566)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.GroupBox2, Me.GroupBox1})
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Evaluation d'expressions XPath, sélection  de noeuds  avec des requêtes XPath"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
