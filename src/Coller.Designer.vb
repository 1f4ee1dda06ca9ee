<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Coller
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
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

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Parcourir = New System.Windows.Forms.Button()
        Me.Label_chemin = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader()
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader()
        Me.Label_nbre_dossiers = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(305, 271)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(125, 67)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "Enchainer les TXT"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Parcourir
        '
        Me.Parcourir.Location = New System.Drawing.Point(13, 12)
        Me.Parcourir.Name = "Parcourir"
        Me.Parcourir.Size = New System.Drawing.Size(75, 23)
        Me.Parcourir.TabIndex = 2
        Me.Parcourir.Text = "Parcourir..."
        Me.Parcourir.UseVisualStyleBackColor = True
        '
        'Label_chemin
        '
        Me.Label_chemin.AutoSize = True
        Me.Label_chemin.ForeColor = System.Drawing.Color.Blue
        Me.Label_chemin.Location = New System.Drawing.Point(12, 37)
        Me.Label_chemin.Name = "Label_chemin"
        Me.Label_chemin.Size = New System.Drawing.Size(187, 13)
        Me.Label_chemin.TabIndex = 3
        Me.Label_chemin.Text = "Choisir un dossier ( bouton parcourir...)"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(277, 15)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(153, 20)
        Me.TextBox1.TabIndex = 4
        Me.TextBox1.Text = "test1"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(274, -1)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(127, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Nom du Fichier TXT cible"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(12, 271)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(286, 44)
        Me.TextBox2.TabIndex = 6
        Me.TextBox2.Text = Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "-+-+-+-+-+-+-+-+-+-+-+-+-+-+-+-+-+-+-+-+-+-+-+-+-+-+" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 255)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(201, 13)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "multiligne de séparation entre deux textes"
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Checked = True
        Me.CheckBox1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox1.Location = New System.Drawing.Point(12, 321)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(139, 17)
        Me.CheckBox1.TabIndex = 8
        Me.CheckBox1.Text = "Ajouter le nom du fichier"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'ListView1
        '
        Me.ListView1.CheckBoxes = True
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
        Me.ListView1.Location = New System.Drawing.Point(12, 54)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(418, 198)
        Me.ListView1.TabIndex = 9
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Fichier Texte    ( DoubleClick sur le fichier txt pour le visualiser )"
        Me.ColumnHeader1.Width = 310
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Taille (octets)"
        Me.ColumnHeader2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.ColumnHeader2.Width = 80
        '
        'Label_nbre_dossiers
        '
        Me.Label_nbre_dossiers.AutoSize = True
        Me.Label_nbre_dossiers.Location = New System.Drawing.Point(95, 21)
        Me.Label_nbre_dossiers.Name = "Label_nbre_dossiers"
        Me.Label_nbre_dossiers.Size = New System.Drawing.Size(49, 13)
        Me.Label_nbre_dossiers.TabIndex = 10
        Me.Label_nbre_dossiers.Text = "0 dossier"
        '
        'Coller
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(439, 348)
        Me.Controls.Add(Me.Label_nbre_dossiers)
        Me.Controls.Add(Me.ListView1)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Label_chemin)
        Me.Controls.Add(Me.Parcourir)
        Me.Controls.Add(Me.Button1)
        Me.Name = "Coller"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Colle Texte"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Parcourir As System.Windows.Forms.Button
    Friend WithEvents Label_chemin As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label_nbre_dossiers As System.Windows.Forms.Label
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
End Class
