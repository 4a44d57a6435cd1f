' Tests ValidationXML's Form1 by choosing a file in the cmbFichier list, clicking one of the check
' buttons and reading the txtStatus box. Tests in this assembly run one at a time. Valid files
' must give the same success message for the well-formedness, DTD and schema checks. Invalid files
' must give a message that starts with the progress text, names the file and ends with the error's
' line. Choosing no file must give an error message.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class Form1Tests

    Private Shared Function Find(Of T As Control)(ByVal form As Form, ByVal name As String) As T
        ' Takes the first control with that name at any depth, so a wrong name throws and a wrong
        ' type fails the cast.
        Return CType(form.Controls.Find(name, True)(0), T)
    End Function

    ' Shows Form1, chooses the file in its list (none for ""), clicks the button and returns the status text.
    Private Shared Function Check(ByVal file As String, ByVal button As String) As String
        Using form As New ValidationXML.Form1()
            form.Show()
            Dim list As ComboBox = Find(Of ComboBox)(form, "cmbFichier")
            ' With "" no choice is made, so the list keeps no selection.
            If file <> "" Then list.SelectedIndex = list.FindStringExact(file)
            Find(Of Button)(form, button).PerformClick()
            ' The status is read before Using disposes the form.
            Return Find(Of TextBox)(form, "txtStatus").Text
        End Using
    End Function

    <Fact>
    Public Sub ChoosingAFile_PutsItsSchemaInTheSchemaBox()
        Using form As New ValidationXML.Form1()
            form.Show()
            Dim list As ComboBox = Find(Of ComboBox)(form, "cmbFichier")
            ' Selecting a file fills txtSchema at once, with no button click.
            list.SelectedIndex = list.FindStringExact("booksSchema.xml")
            Assert.Equal("schema.xsd", Find(Of TextBox)(form, "txtSchema").Text)
            list.SelectedIndex = list.FindStringExact("books.xml")
            ' A file without a schema empties the box, so nothing is left over from the previous
            ' choice.
            Assert.Equal("", Find(Of TextBox)(form, "txtSchema").Text)
        End Using
    End Sub

    <Theory>
    <InlineData("books.xml", "btnBienForme")>
    <InlineData("booksDTD.xml", "btnValidationDTD")>
    <InlineData("booksSchema.xml", "btnValidationSchema")>
    Public Sub ValidDocument_IsReportedValid(ByVal file As String, ByVal button As String)
        Assert.Equal("Document validé. Aucune erreur détectée.", Check(file, button))
    End Sub

    <Theory>
    <InlineData("booksDTDFail.xml", "btnValidationDTD", ",12")>
    <InlineData("booksSchemaFail.xml", "btnValidationSchema", ",6")>
    Public Sub InvalidDocument_ListsTheErrorWithItsPosition(ByVal file As String, ByVal button As String, ByVal line As String)
        Dim status As String = Check(file, button)
        ' The progress text and the error text follow each other with no separator.
        Assert.StartsWith("Vérification du document en cours...Erreur de validation : ", status)
        Assert.Contains("Erreur de validation du document." & Environment.NewLine, status)
        Assert.Contains(file & ",", status)
        ' The status ends with a comma and the failing line, e.g. 12 for booksDTDFail.xml.
        Assert.EndsWith(line, status)
    End Sub

    <Fact>
    Public Sub NoFileChosen_ReportsAnError()
        ' With nothing chosen, the button reports a general error, not a validation result.
        Assert.StartsWith("Une erreur est survenue : ", Check("", "btnBienForme"))
    End Sub
End Class
