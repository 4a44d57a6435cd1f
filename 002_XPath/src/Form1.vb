Imports System.Globalization
Imports System.Xml.XPath

''' <summary>
''' Loads the employee XML once and shares one navigator and one iterator between the buttons; each
''' selection button must assign Iterator before it calls DisplayNodes, which reads it.
''' </summary>
Public Class Form1

    'Déclarations au niveau formulaire
    Private XPathDoc As New XPathDocument(Application.StartupPath & "\Employés.xml")
    'Un document XPath qui va nous servir d'entrée
    Private nav As XPathNavigator = XPathDoc.CreateNavigator()
    'une instance de l'objet navigateur sur XPathDoc
    Private [Iterator] As XPathNodeIterator
    'Déclaration d'une instance de l'objet itérateur pour sélectionner des nœuds XPath

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

    ''' <summary>
    ''' Empties the result box, then calls ProcessEmployee once for each node that Iterator selected
    ''' and appends each block followed by a blank line; if nothing matches, the box stays empty.
    ''' </summary>
    Private Sub DisplayNodes()
        Dim strEmployeeInfo As String

        'Sans effacer les noeuds avant de les afficher,
        'les données suivantes seraient affichées
        '11111
        '222222
        '2222224444
        txtResultSelect.Clear()

        Do While ([Iterator].MoveNext())
            strEmployeeInfo = ProcessEmployee()
            txtResultSelect.AppendText(strEmployeeInfo & ControlChars.CrLf)

        Loop

    End Sub
    ''' <summary>
    ''' Builds one employee's text from Iterator.Current: first the id and jobtype attributes, then
    ''' a line for each grandchild, with its child element's name as the prefix, such as "region :
    ''' state = NY".
    ''' </summary>
    Private Function ProcessEmployee() As String

        Dim strReponse As String = ""
        Dim strTmp As String

        strReponse = strReponse & "Employee ID: " & [Iterator].Current.GetAttribute("id", "") & ", "
        'Iterator.Current.GetAttribute("id", "") signifie prendre la valeur de l'attribut id associé à l'élément courant. Une string vide est prévue "" si l'attribut id n'existe pas 
        'Iterator.Current.GetAttribute("id", "") *means* get the id attribute value  from the currently selected element. Empty string is used as a fallback
        strReponse = strReponse & "Jobtype: " & [Iterator].Current.GetAttribute("jobtype", "") & ControlChars.CrLf

        strReponse += "---------------------------------------------------" & ControlChars.CrLf

        'L'élément courant est employee.
        [Iterator].Current.MoveToFirstChild()
        'L'élément courant est area.


        Do ' L'élément courant est area.
            ' Sets the prefix for the first child, for example "salary : ", which is used for each
            ' of that child's own children.
            strTmp = [Iterator].Current.Name & " : "
            'L'élément courant est bien area.

            Do While ([Iterator].Current.MoveToFirstChild())
                ' L'élément courant peut être first_name, last_name, ...
                Do
                    ' L'élément courant est par exemple first_name
                    strReponse = strReponse & strTmp & [Iterator].Current.Name & " = " _
                                & [Iterator].Current.Value & ControlChars.CrLf
                Loop While ([Iterator].Current.MoveToNext())

                'Retour au parent (par exemple address)
                [Iterator].Current.MoveToParent()

                'S'il y a un autre frère de ce parent ?
                If [Iterator].Current.MoveToNext() Then

                    ' Sets the prefix for the next child before the Do While moves into that
                    ' child's children.
                    strTmp = [Iterator].Current.Name & " : "

                Else

                    ' Leaves the inner loop on the last child; the outer Loop While then finds no
                    ' next sibling and the walk ends.
                    Exit Do 'Sortie de la boucle Do pour passer au prochain employé

                End If

            Loop

        Loop While ([Iterator].Current.MoveToNext())


        Return strReponse

    End Function
    Private Sub btnEvaluer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEvaluer.Click

        ' An empty expression leaves the previous result on screen.
        If cmbExpression.Text = "" Then
            Return
        End If

        ' Evaluate returns a number for count() or div, and CType turns it into text with the
        ' thread culture set in Form1_Load, so an average of 150000.5 is shown as "150000.5", not
        ' "150000,5".
        txtResultEval.Text = CType(nav.Evaluate(cmbExpression.Text), String)

    End Sub
    Private Sub btnEmployesCDI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEmployesCDI.Click

        'Sélection des employés qui ont un contrat CDI
        [Iterator] = nav.Select("/employees/employee[@jobtype=""fulltime""]")
        DisplayNodes()

    End Sub
    Private Sub btnEmployesMieuxPayes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEmployesMieuxPayes.Click

        ' Compares salary/basic as a number, so it keeps employees whose basic value is over
        ' 200000.
        [Iterator] = nav.Select("/employees/employee[salary/basic > 200000]")
        DisplayNodes()

    End Sub
    Private Sub btnTop3Employes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTop3Employes.Click

        ' position() counts in document order, so this gives the first three employee elements, or
        ' all of them if there are fewer than three.
        [Iterator] = nav.Select("/employees/employee[position() <= 3]")
        DisplayNodes()

    End Sub
    Private Sub btnEmployesNY_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEmployesNY.Click

        [Iterator] = nav.Select("/employees/employee[region/state = ""NY""]")
        DisplayNodes()

    End Sub
    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Starts from French culture but changes the decimal separators to a point, so numbers
        ' that become text on this thread are written with a point.
        Dim MyCultureInfo As New CultureInfo("fr-FR")

        'Evaluation de expressions avec le point en séparateur
        MyCultureInfo.NumberFormat.CurrencyDecimalSeparator = "."
        MyCultureInfo.NumberFormat.NumberDecimalSeparator = "."


        'Sélection de noeuds avec un point en séparateur
        System.Threading.Thread.CurrentThread.CurrentCulture = MyCultureInfo

    End Sub
End Class
