''' <summary>
''' The plain table-editing forms (contacts, groups, templates) and the rules of their base form.
''' </summary>
Public Class ContactTests

    <Fact>
    Public Sub GroupsAndContactsAddEditDelete()
        UI.Run(Sub(mdi)
                   mdi.grouptool.PerformClick()
                   Dim g As frmGroup = UI.Child(Of frmGroup)(mdi)
                   ' Groups are listed newest first, so Staff, added second, sits at index 0.
                   ' SubItems(1) holds the name column.
                   UI.AddRow(g, "GroupName", "Friends")
                   UI.AddRow(g, "GroupName", "Staff")
                   Assert.Equal(2, g.lsvrecords.Items.Count)
                   Assert.Equal("Staff", g.lsvrecords.Items(0).SubItems(1).Text)
                   mdi.cmdcontact.PerformClick()
                   Dim c As frmContact = UI.Child(Of frmContact)(mdi)
                   UI.AddRow(c, "ContactName", "Ann", "MobileNo", "9000000001", "GroupName", "Friends")
                   UI.AddRow(c, "ContactName", "Bob", "MobileNo", "9000000002", "GroupName", "Staff")
                   Assert.Equal(2, UI.Count("contacts"))
                   ' Bob, added last, is row 0. After the edit, Ann is row 1 and is the one
                   ' deleted.
                   c.lsvrecords.Items(0).Selected = True
                   c.edittool1.PerformClick()
                   UI.Ctl(Of Control)(c, "txtMobileNo").Text = "9000000009"
                   c.savetool1.PerformClick()
                   Assert.Equal(1, UI.Count("contacts", "ContactName='Bob' and MobileNo='9000000009'"))
                   c.lsvrecords.Items(1).Selected = True
                   UI.Answer(DialogResult.Yes)
                   c.deletetool1.PerformClick()
                   Assert.Equal(0, UI.Count("contacts", "ContactName='Ann'"))
               End Sub)
    End Sub

    <Fact>
    Public Sub TemplateRefusesEmptyText()
        UI.Run(Sub(mdi)
                   mdi.mnutemplate.PerformClick()
                   Dim t As frmTemplate = UI.Child(Of frmTemplate)(mdi)
                   ' A message of only spaces must be refused with nothing stored.
                   UI.AddRow(t, "Message", "  ")
                   Assert.Contains("Please Enter Message.", UI.Messages)
                   Assert.Equal(0, UI.Count("template"))
                   UI.AddRow(t, "Message", "Happy new year")
                   Assert.Equal(1, UI.Count("template"))
               End Sub)
    End Sub
End Class
