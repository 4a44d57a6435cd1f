Imports System.Xml
Imports System.Xml.Schema

''' <summary>
''' Partial class completed by the designer file, which declares the controls used here.
''' </summary>
Public Class Form1

    Public Sub New()
        MyBase.New()

        'Cet appel est requis par le Concepteur de Windows Form.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Pairs a sample file name with the name of its XSD file; an empty schema name marks a file
    ''' checked without one.
    ''' </summary>
    Private Structure Element
        Private _Fichier As String
        Private _Schema As String

        Public Sub New(ByVal Fichier As String, ByVal Schema As String)
            Me._Fichier = Fichier
            Me._Schema = Schema
        End Sub

        Public ReadOnly Property Fichier() As Object
            Get
                Return Me._Fichier
            End Get
        End Property

        Public ReadOnly Property Schema() As Object
            Get
                Return Me._Schema
            End Get
        End Property

    End Structure

    ''' <summary>
    ''' Runs once from Form1_Load, so the list is filled before the user can pick a file.
    ''' </summary>
    Private Sub InitListe()
        cmbFichier.Items.Add(New Element("books.xml", ""))
        cmbFichier.Items.Add(New Element("booksDTD.xml", ""))
        cmbFichier.Items.Add(New Element("booksDTDFail.xml", ""))
        cmbFichier.Items.Add(New Element("booksSchema.xml", "schema.xsd"))
        cmbFichier.Items.Add(New Element("booksSchemaFail.xml", "schema.xsd"))
        cmbFichier.Items.Add(New Element("Employés.xml", "Employés.xsd"))
        cmbFichier.Items.Add(New Element("EmployésAvecDTD.xml", ""))
        ' Binding both members to Fichier makes the combo show the file name, so cmbFichier.Text
        ' is the bare name that the button handlers pass to Validation.
        cmbFichier.ValueMember = "Fichier"
        cmbFichier.DisplayMember = "Fichier"
    End Sub

    ''' <summary>
    ''' Raised by the validating reader for each problem; setting errorOccurred keeps Validation
    ''' from overwriting the appended messages with its success text.
    ''' </summary>
    Public Sub ValidationCallBack(ByVal sender As Object, ByVal args As ValidationEventArgs)
        errorOccurred = True

        txtStatus.AppendText("Erreur de validation : " + args.Message + System.Environment.NewLine)
        If args.Severity = XmlSeverityType.Warning Then
            txtStatus.AppendText("Aucun schéma trouvé pour la validation." + System.Environment.NewLine)
        ElseIf args.Severity = XmlSeverityType.Error Then
            txtStatus.AppendText("Erreur de validation du document." + System.Environment.NewLine)
        End If

        ' The trailing position line is written as source, column, then line number, with no line
        ' break after it.
        If Not (args.Exception Is Nothing) Then
            txtStatus.AppendText(args.Exception.SourceUri + "," + args.Exception.LinePosition.ToString() + "," + args.Exception.LineNumber.ToString())
        End If
    End Sub

    ''' <summary>
    ''' Builds a validating reader over the file in the startup folder and reads it to the end, so
    ''' every check runs during the Read loop. typeValidation picks the mode: NONE only checks that
    ''' the document is well formed, and any unknown string falls through to Auto.
    ''' </summary>
    Private Sub Validation(ByVal xmlFilename As String, ByVal typeValidation As String)
        txtStatus.Text = "Vérification du document en cours..."
        ' Forces a repaint so the "in progress" text shows before the blocking read starts.
        txtStatus.Update()

        Dim reader As XmlTextReader = Nothing
        Dim schemaReader As XmlTextReader = Nothing
        Try
            Dim cheminFichier As String = Application.StartupPath + "\"
            reader = New XmlTextReader(cheminFichier + xmlFilename)
            Dim validatingReader As XmlValidatingReader = New XmlValidatingReader(reader)

            If typeValidation.Equals("NONE") Then
                validatingReader.ValidationType = ValidationType.None
            ElseIf typeValidation.Equals("DTD") Then
                validatingReader.ValidationType = ValidationType.DTD
            ElseIf typeValidation.Equals("SCHEMA") Then
                Dim schemaCollection As XmlSchemaCollection = New XmlSchemaCollection
                ' txtSchema.Text is both the file name under the startup folder and the namespace
                ' argument given to Add; an empty box makes the path the folder itself.
                schemaReader = New XmlTextReader(cheminFichier + Me.txtSchema.Text)
                schemaCollection.Add(Me.txtSchema.Text, schemaReader)
                validatingReader.Schemas.Add(schemaCollection)
                validatingReader.ValidationType = ValidationType.Schema
            Else
                validatingReader.ValidationType = ValidationType.Auto
            End If

            AddHandler validatingReader.ValidationEventHandler, AddressOf ValidationCallBack

            ' The flag is a form field shared by all runs, so it must be cleared before each read.
            errorOccurred = False
            While validatingReader.Read()
            End While

            If Not errorOccurred Then
                txtStatus.Text = "Document validé. Aucune erreur détectée."
            End If
        Catch ex As Exception
            ' Replaces the whole status text, so callback messages appended before the exception
            ' are lost.
            txtStatus.Text = "Une erreur est survenue : " & ex.Message
        Finally
            ' Both readers are closed even after a failure; schemaReader stays Nothing except in
            ' SCHEMA mode.
            If Not reader Is Nothing Then
                reader.Close()
            End If
            If Not schemaReader Is Nothing Then
                schemaReader.Close()
            End If
        End Try

    End Sub

    'Champ indiquant si une erreur a eu lieu pendant la validation
    Private errorOccurred As Boolean = False

    Private Sub btnBienForme_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBienForme.Click
        Validation(cmbFichier.Text, "NONE")
    End Sub

    Private Sub btnValidationDTD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnValidationDTD.Click
        Validation(cmbFichier.Text, "DTD")
    End Sub

    Private Sub btnValidationSchema_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnValidationSchema.Click
        Validation(cmbFichier.Text, "SCHEMA")
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        InitListe()
    End Sub

    Private Sub cmbFichier_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbFichier.SelectedIndexChanged
        ' Copies the chosen file's schema name into the editable box, clearing it for files that
        ' have none.
        txtSchema.Text = CType(Me.cmbFichier.SelectedItem, Element).Schema
    End Sub
End Class
