' Tests XPath's Form1 by showing real forms, clicking buttons through PerformClick and reading
' result boxes found by control name. Tests in this assembly run one at a time, and one of them
' sets the current thread's culture. The evaluation test checks the numbers of two preset
' expressions and that an empty expression leaves the last result. The theory checks which
' employee ids each selection button lists, and the layout of employee 1's block.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class Form1Tests

    ' Clicks a button of a shown Form1 and returns the text of the named box.
    Private Shared Function Click(ByVal form As Form, ByVal button As String, ByVal box As String) As String
        ' Find with True searches nested containers and takes the first match, so an unknown name
        ' throws IndexOutOfRangeException.
        CType(form.Controls.Find(button, True)(0), Button).PerformClick()
        Return form.Controls.Find(box, True)(0).Text
    End Function

    Private Shared Function EmployeeIds(ByVal result As String) As String()
        ' Takes the digits after each "Employee ID: " in output order, so "Employee ID: 1 ...
        ' Employee ID: 3" gives {"1","3"}.
        Return System.Text.RegularExpressions.Regex.Matches(result, "Employee ID: (\d+)").Cast(Of System.Text.RegularExpressions.Match)().Select(Function(m) m.Groups(1).Value).ToArray()
    End Function

    <Fact>
    Public Sub Evaluer_ShowsPresetResultsWithAPoint_AndKeepsThemForAnEmptyExpression()
        ' On a French system a number would be written with a comma, unless Form1_Load sets the point.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("fr-FR")
        Using form As New XPath.Form1()
            ' Show raises Load, which the culture check depends on.
            form.Show()
            Dim combo As ComboBox = CType(form.Controls.Find("cmbExpression", True)(0), ComboBox)
            combo.SelectedIndex = 0
            Assert.Equal("5", Click(form, "btnEvaluer", "txtResultEval"))
            combo.SelectedIndex = 1
            ' Index 1 yields a fractional number, the case where the decimal separator appears.
            Assert.Equal("170000.2", Click(form, "btnEvaluer", "txtResultEval"))
            ' After the box is cleared, the earlier result, 170000.2, must still be shown, not an
            ' error or an empty box.
            combo.Text = ""
            Assert.Equal("170000.2", Click(form, "btnEvaluer", "txtResultEval"))
        End Using
    End Sub

    <Theory>
    <InlineData("btnEmployesCDI", "1,3,5")>
    <InlineData("btnEmployesMieuxPayes", "1,4")>
    <InlineData("btnTop3Employes", "1,2,3")>
    <InlineData("btnEmployesNY", "1,5")>
    Public Sub SelectionButton_ListsTheEmployeesItsRuleKeeps(ByVal button As String, ByVal ids As String)
        Using form As New XPath.Form1()
            form.Show()
            Dim result As String = Click(form, button, "txtResultSelect")
            ' Ids are joined in output order, so "1,2,3" also checks that the top-three button
            ' lists them in that order.
            Assert.Equal(ids, String.Join(",", EmployeeIds(result)))
            ' Employee 1 is kept by every rule: its whole block, attributes, rule and grandchildren.
            Assert.StartsWith(String.Join(ControlChars.CrLf, "Employee ID: 1, Jobtype: fulltime", New String("-"c, 51),
                "name : first_name = Alice", "name : last_name = Martin", "region : state = NY", "region : city = New York",
                "salary : basic = 250000", "salary : bonus = 0.15", "", "Employee ID: "), result)
        End Using
    End Sub
End Class
