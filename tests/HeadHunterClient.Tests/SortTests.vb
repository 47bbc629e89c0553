''' <summary>
''' Checks that the agency sort box reorders the agency tree by the chosen detail and records the
''' choice in the settings. It also checks that the set of agencies stays the same. Agencies and
''' Keys turn the tree into plain strings so that orders can be compared. All steps run in one Run
''' call on the window's thread.
''' </summary>
Public Class SortTests
    Private ReadOnly window As MainView = ProgramWindow.Main

    ''' <summary>
    ''' Each agency as its name, Tag and details, in the tree's order.
    ''' </summary>
    Private Function Agencies() As String()
        Return window.TreeView_Agencies.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text & "|" & CStr(n.Tag) & "|" & String.Join("|", n.Nodes.Cast(Of TreeNode).Select(Function(d) d.Text))).ToArray()
    End Function

    Private Function Keys(ByVal prefix As String) As String()
        ' For each agency in tree order, this gives the text of its first detail that starts with
        ' prefix, or Nothing when it has none.
        Return window.TreeView_Agencies.Nodes.Cast(Of TreeNode).Select(Function(n) n.Nodes.Cast(Of TreeNode).Select(Function(d) d.Text).FirstOrDefault(Function(d) d.StartsWith(prefix))).ToArray()
    End Function

    <Fact>
    Public Sub SortBoxOrdersAgenciesByTheChosenDetail()
        ProgramWindow.Run(Sub()
                              window.MenuItemRefresh.PerformClick()
                              Dim before As String() = Agencies()

                              window.ComboBox_SortAgencies.SelectedItem = "Postal code"
                              Assert.Equal("Postal code", window.mySettings("Sort agencies by"))
                              Dim postal As String() = Keys("zip/postal: ")
                              ' The agency with no postal code must come last, and the rest must
                              ' be in ascending order.
                              Assert.Null(postal.Last())
                              Assert.Equal(postal.Where(Function(k) k IsNot Nothing).OrderBy(Function(k) k), postal.Take(postal.Length - 1))
                              ' Sorting both lists shows that the same agencies, tags and details
                              ' are present, only reordered.
                              Assert.Equal(before.OrderBy(Function(a) a), Agencies().OrderBy(Function(a) a))

                              window.ComboBox_SortAgencies.SelectedItem = "City"
                              Assert.Equal(Keys("city: ").OrderBy(Function(k) k), Keys("city: "))

                              window.ComboBox_SortAgencies.SelectedItem = "Name"
                              Dim names As String() = window.TreeView_Agencies.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text).ToArray()
                              Assert.Equal(names.OrderBy(Function(n) n), names)
                          End Sub)
    End Sub
End Class
