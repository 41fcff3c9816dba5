''' <summary>The Regx form of the project's [REGEX] group.</summary>
Public Class RegexTests

    ''' <summary>
    ''' Opens the Regx form from the first item of the Manager tab's Regex panel and returns the
    ''' instance that RibbonMenu holds.
    ''' </summary>
    Private Shared Function ShowRegex(ByVal menu As RibbonMenu) As Regx
        menu.ManagerTab.Panels.First(Function(p) p.Text = "Regex").Items(0).PerformClick()
        Return RibbonMenu.FormRegex
    End Function

    ''' <summary>Adds a row with the New icon, after the default rule, and types its name, rule and expression.</summary>
    Private Shared Function NewRow(ByVal regx As Regx, ByVal name As String, ByVal rule As String, ByVal expression As String) As TextBox()
        ' IconOpen adds the row. The new row is row 1 because row 0 holds the default rule.
        Ui.Click(regx.IconOpen)
        Dim row As TextBox() = Ui.RowBoxes(regx, 1)
        row(0).Text = name
        row(1).Text = rule
        Ui.TypeAndPress(row(2), expression, Keys.A)
        Return row
    End Function

    <Fact>
    Public Sub ARuleAddedAndConfirmedIsSavedAndReadBack()
        Dim ini As String = Ui.CopyOfDefaults("RegexPlant")
        Ui.Run(Sub(menu)
                   Ui.DropFile(menu, ini)
                   Dim row As TextBox() = NewRow(ShowRegex(menu), "code", "code", "^[A-Z]{3}$")
                   ' This second press, with no key given, confirms the row. Without it Save is
                   ' refused, as the next test shows.
                   Ui.TypeAndPress(row(2), row(2).Text)
                   ' Menu item 2 saves and item 4 closes. The ini is then dropped again so the row
                   ' is read back from the file.
                   menu.ribbon.OrbDropDown.MenuItems(2).PerformClick()
                   Assert.Empty(Ui.Messages)
                   menu.ribbon.OrbDropDown.MenuItems(4).PerformClick()
                   Ui.DropFile(menu, ini)
                   Dim read As TextBox() = Ui.RowBoxes(ShowRegex(menu), 1)
                   ' The name comes back upper-cased as CODE. The ini keys are REGEXP_ and REGRUL_
                   ' followed by that name.
                   Assert.Equal({"CODE", "code", "^[A-Z]{3}$"}, read.Select(Function(t) t.Text).ToArray())
               End Sub)
        Assert.Equal("^[A-Z]{3}$", Ui.IniValue(ini, "REGEXP_CODE"))
        Assert.Equal("code", Ui.IniValue(ini, "REGRUL_CODE"))
    End Sub

    <Fact>
    Public Sub AnUnconfirmedRowBlocksSaveWithItsName()
        Dim ini As String = Ui.CopyOfDefaults("PendingPlant")
        Ui.Run(Sub(menu)
                   Ui.DropFile(menu, ini)
                   NewRow(ShowRegex(menu), "PENDING", "code", "x")
                   menu.ribbon.OrbDropDown.MenuItems(2).PerformClick()
                   Assert.Single(Ui.Messages)
                   ' The unconfirmed names follow a CR LF; here only PENDING is listed.
                   Assert.Contains("have not been confirmed: " & vbCrLf & "PENDING.", Ui.Messages(0))
               End Sub)
        ' An unconfirmed row must leave no trace in the ini.
        Assert.DoesNotContain(File.ReadAllLines(ini), Function(l) l.Contains("PENDING"))
    End Sub

    <Fact>
    Public Sub ARepeatedNameAnEmptyFieldAndABadExpressionAreRefused()
        Ui.Run(Sub(menu)
                   Ui.DropFile(menu, Ui.CopyOfDefaults("BadRegexPlant"))
                   ' Three refusals follow, with one message each and in this order: for the name
                   ' digits, for the emptied rule, and for ([a-z, whose group and character class
                   ' are never closed.
                   Dim row As TextBox() = NewRow(ShowRegex(menu), "digits", "number", "^x$")
                   Ui.TypeAndPress(row(2), "^x$")
                   row(0).Text = "other"
                   Ui.TypeAndPress(row(1), "")
                   row(1).Text = "number"
                   Ui.TypeAndPress(row(2), "([a-z")
                   Assert.Equal(3, Ui.Messages.Count)
                   Assert.Equal("The rule DIGITS already exists. Delete and retry", Ui.Messages(0))
                   Assert.Equal("Insert the grammar rule of OTHER.", Ui.Messages(1))
                   Assert.StartsWith("The regular expression of OTHER is not correct.", Ui.Messages(2))
                   ' The row, now named other, is still reported by CheckSaved as unconfirmed.
                   Assert.Equal({"other"}, RibbonMenu.FormRegex.CheckSaved().Cast(Of String).ToArray())
               End Sub)
    End Sub
End Class
