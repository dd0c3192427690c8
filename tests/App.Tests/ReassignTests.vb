''' <summary>frm_Reassign_PRIRATEC: a supervisor moves N cards of a drawer from one user to another.</summary>
Public Class ReassignTests
    Implements IDisposable

    ''' <summary>
    ''' Runs before each test, since xUnit makes a new instance per test. It deletes the ids this
    ''' file uses and then seeds two DEP users, office 9201 holding a cabinet and a drawer, office
    ''' 9202 with nothing under it, and three cards in drawer 9201, all assigned to user 9201.
    ''' </summary>
    Public Sub New()
        Db.Exec("delete from files where file_id between 9200 and 9299")
        Db.Exec("delete from drawers where ID = 9201; delete from cabinets where ID = 9201; delete from offices where ID in (9201, 9202); delete from users where id in (9201, 9202)")
        Db.Exec("insert into users (id, USER_NAME, user_type) values (9201, 'zz from', 'DEP'), (9202, 'zz to', 'DEP')")
        Db.Exec("insert into offices (ID, NAME, env_id) values (9201, 'ZZ Office', 1), (9202, 'ZZ Empty Office', 1)")
        Db.Exec("insert into cabinets (ID, NAME, office_id) values (9201, 'ZZ Cabinet', 9201)")
        Db.Exec("insert into drawers (ID, NAME, cabinet_id) values (9201, 'ZZ Drawer', 9201)")
        ' Three cards, so the count box reads "3" once the drawer is reached from office 9201.
        Db.Exec("insert into files (file_id, file_name, drawer_id, assigned_to) values (9201, 'a', 9201, 9201), (9202, 'b', 9201, 9201), (9203, 'c', 9201, 9201)")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Screens.CloseAll()
    End Sub

    ''' <summary>
    ''' Only the office is chosen here; the count of "3" checked later shows that choosing the
    ''' office is enough to fill the cabinet, the drawer and the count.
    ''' </summary>
    Private Function OpenOnTheDrawer() As frm_Reassign_PRIRATEC
        Dim f = Screens.Open(Of frm_Reassign_PRIRATEC)("Reassign")
        f.ddl_office.SelectedValue = 9201
        Return f
    End Function

    <Fact>
    Public Sub Reassign_moves_that_many_cards_to_the_target_user()
        Dim f = OpenOnTheDrawer()
        Assert.Equal("3", f.txt_cnt.Text)
        f.ddl_AssignedTo.SelectedValue = 9202
        f.txt_assignedcnt.Text = "2"
        ' The OK answer closes the result message box, and its text stays readable through d.Last.
        Using d As New Dialogs With {.Answer = "OK"}
            f.Button1.PerformClick()
            Assert.Equal("The cards are succesfully re-assigned.", d.Last)
        End Using
        ' Of the 3 cards, 2 move to 9202 and 3 − 2 = 1 stays with 9201.
        Assert.Equal(2L, Db.Scalar("select count(*) from files where file_id between 9201 and 9203 and assigned_to = 9202"))
        Assert.Equal(1L, Db.Scalar("select count(*) from files where file_id between 9201 and 9203 and assigned_to = 9201"))
    End Sub

    <Fact>
    Public Sub Reassign_refuses_in_the_codes_order_and_moves_nothing()
        ' One Dialogs collects the three refusals in the order the clicks raise them: empty
        ' office, then a non-numeric count, then a count above the drawer's 3 cards.
        Dim f = OpenOnTheDrawer()
        Using d As New Dialogs
            f.ddl_AssignedTo.SelectedValue = 9202
            f.txt_assignedcnt.Text = "1"
            ' an office with no from-user leaves no cabinet, drawer or count behind
            f.ddl_office.SelectedValue = 9202
            ' Office 9202 has no cabinet, so both lists are empty and the count is "0".
            Assert.Equal({"0", "0", "0"}, {f.ddl_cabinet.Items.Count.ToString(), f.ddl_drawer.Items.Count.ToString(), f.txt_cnt.Text})
            f.Button1.PerformClick()
            f.ddl_office.SelectedValue = 9201
            ' The target user is set again after the office changes, so this step does not depend
            ' on what the office change did to it.
            f.ddl_AssignedTo.SelectedValue = 9202
            f.txt_assignedcnt.Text = "two"
            f.Button1.PerformClick()
            ' "4" is more than the 3 cards in the drawer and gets the same message as "two".
            f.txt_assignedcnt.Text = "4"
            f.Button1.PerformClick()
            Assert.Equal({"Select Drawer.", "Give correct number of cards to be reassigned.",
                          "Give correct number of cards to be reassigned."}, d.Messages)
        End Using
        ' All three cards are still with 9201, so none of the refused clicks wrote anything.
        Assert.Equal(3L, Db.Scalar("select count(*) from files where file_id between 9201 and 9203 and assigned_to = 9201"))
    End Sub
End Class
