Partial Class Form1
    Inherits System.Windows.Forms.Form

#Region " Code généré par le Concepteur de Windows Form "

    'La méthode substituée Dispose du formulaire pour nettoyer la liste des composants.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requise par le Concepteur de Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur de Windows Form
    'Elle peut être modifiée à l'aide du Concepteur de Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnBienForme As System.Windows.Forms.Button
    Friend WithEvents btnValidationDTD As System.Windows.Forms.Button
    Friend WithEvents btnValidationSchema As System.Windows.Forms.Button
    Friend WithEvents txtStatus As System.Windows.Forms.TextBox
    Friend WithEvents cmbFichier As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtSchema As System.Windows.Forms.TextBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.txtStatus = New System.Windows.Forms.TextBox
        Me.btnValidationSchema = New System.Windows.Forms.Button
        Me.btnValidationDTD = New System.Windows.Forms.Button
        Me.btnBienForme = New System.Windows.Forms.Button
        Me.cmbFichier = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtSchema = New System.Windows.Forms.TextBox
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.AddRange(New System.Windows.Forms.Control() {Me.txtSchema, Me.Label2, Me.cmbFichier, Me.Label1})
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(776, 128)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Document à valider"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 50)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 24)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Fichier : "
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.AddRange(New System.Windows.Forms.Control() {Me.txtStatus, Me.btnValidationSchema, Me.btnValidationDTD, Me.btnBienForme})
        Me.GroupBox2.Location = New System.Drawing.Point(16, 152)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(768, 408)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Validation"
        '
        'txtStatus
        '
        Me.txtStatus.Location = New System.Drawing.Point(16, 96)
        Me.txtStatus.Multiline = True
        Me.txtStatus.Name = "txtStatus"
        Me.txtStatus.ReadOnly = True
        Me.txtStatus.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtStatus.Size = New System.Drawing.Size(744, 296)
        Me.txtStatus.TabIndex = 3
        Me.txtStatus.Text = "Le status de la validation sera affiché ici..."
        '
        'btnValidationSchema
        '
        Me.btnValidationSchema.Location = New System.Drawing.Point(472, 48)
        Me.btnValidationSchema.Name = "btnValidationSchema"
        Me.btnValidationSchema.Size = New System.Drawing.Size(288, 32)
        Me.btnValidationSchema.TabIndex = 2
        Me.btnValidationSchema.Text = "Validation avec un Schéma"
        '
        'btnValidationDTD
        '
        Me.btnValidationDTD.Location = New System.Drawing.Point(204, 48)
        Me.btnValidationDTD.Name = "btnValidationDTD"
        Me.btnValidationDTD.Size = New System.Drawing.Size(248, 32)
        Me.btnValidationDTD.TabIndex = 1
        Me.btnValidationDTD.Text = "Validation avec un DTD"
        '
        'btnBienForme
        '
        Me.btnBienForme.Location = New System.Drawing.Point(16, 48)
        Me.btnBienForme.Name = "btnBienForme"
        Me.btnBienForme.Size = New System.Drawing.Size(168, 32)
        Me.btnBienForme.TabIndex = 0
        Me.btnBienForme.Text = "Bien formé ?"
        '
        'cmbFichier
        '
        Me.cmbFichier.Location = New System.Drawing.Point(120, 48)
        Me.cmbFichier.Name = "cmbFichier"
        Me.cmbFichier.Size = New System.Drawing.Size(632, 32)
        Me.cmbFichier.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(16, 88)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(96, 23)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Schéma :"
        '
        'txtSchema
        '
        Me.txtSchema.Location = New System.Drawing.Point(120, 88)
        Me.txtSchema.Name = "txtSchema"
        Me.txtSchema.Size = New System.Drawing.Size(632, 29)
        Me.txtSchema.TabIndex = 4
        Me.txtSchema.Text = ""
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(9, 22)
        Me.ClientSize = New System.Drawing.Size(792, 566)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.GroupBox2, Me.GroupBox1})
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Validation par DTD/Schéma"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
