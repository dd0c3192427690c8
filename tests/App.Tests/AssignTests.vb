''' <summary>frm_assign_PRIRATEC: a supervisor assigns a drawer's cards to an entry and a QA user.</summary>
Public Class AssignTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit runs this constructor before each Fact. It deletes and reinserts the 9101–9199 fixture
    ''' rows, so every test starts with the same two users, two offices, one cabinet, two drawers
    ''' and three files.
    ''' </summary>
    Public Sub New()
        Db.Exec("delete from files where file_id between 9100 and 9199")
        ' Drawers are deleted before cabinets and cabinets before offices, so child rows go before
        ' the rows they point at.
        Db.Exec("delete from drawers where ID in (9101, 9102); delete from cabinets where ID = 9101; delete from offices where ID in (9101, 9102); delete from users where id in (9101, 9102)")
        Db.Exec("insert into users (id, USER_NAME, user_type) values (9101, 'zz entry', 'DEP'), (9102, 'zz qa', 'QDEP')")
        Db.Exec("insert into offices (ID, NAME, env_id) values (9101, 'A Office', 1), (9102, 'B Office', 1)")
        Db.Exec("insert into cabinets (ID, NAME, office_id) values (9101, 'ZZ Cabinet', 9101)")
        Db.Exec("insert into drawers (ID, NAME, cabinet_id) values (9101, 'ZZ Drawer 1', 9101), (9102, 'ZZ Drawer 2', 9101)")
        ' Files 9101 and 9102 are in drawer 9101 and file 9103 is in drawer 9102, so assigning
        ' drawer 9101 should touch only the first two.
        Db.Exec("insert into files (file_id, file_name, drawer_id) values (9101, 'a.pdf', 9101), (9102, 'b.pdf', 9101), (9103, 'c.pdf', 9102)")
    End Sub

    ''' <summary>
    ''' Only the open screens are closed here; the fixture rows stay until the next constructor
    ''' deletes them.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Screens.CloseAll()
    End Sub

    <Fact>
    Public Sub Assign_writes_the_users_onto_the_drawers_cards()
        Dim f = Screens.Open(Of frm_assign_PRIRATEC)("Assign")
        ' The office list is expected to preselect 9101, and that selection alone is expected to
        ' fill the cabinet list and both drawers.
        Assert.Equal(9101, f.ddl_office.SelectedValue)
        Assert.Equal(New Object() {"ZZ Cabinet"}, f.ddl_cabinet.Items.Cast(Of DataRowView).Select(Function(r) r("Name")).ToArray())
        Assert.Equal(2, f.ddl_drawer.Items.Count)
        f.ddl_drawer.SelectedValue = 9101
        f.ddl_UserProd.SelectedValue = 9101
        f.ddl_UserQA.SelectedValue = 9102
        ' Answer "OK" confirms any prompt that the click raises, and d.Last holds the final
        ' message shown.
        Using d As New Dialogs With {.Answer = "OK"}
            f.Button1.PerformClick()
            Assert.Equal("The data is succesfully assigned.", d.Last)
        End Using
        Dim rows = Db.Rows("select file_id, assigned_to, qa_user from files where file_id between 9101 and 9103 order by file_id")
        Assert.Equal({9101, 9102}, {rows.Rows(0)("assigned_to"), rows.Rows(0)("qa_user")})
        Assert.Equal({9101, 9102}, {rows.Rows(1)("assigned_to"), rows.Rows(1)("qa_user")})
        ' File 9103 belongs to the other drawer, so it stays unassigned and reads back as DBNull.
        Assert.Equal(DBNull.Value, rows.Rows(2)("assigned_to"))
    End Sub

    <Fact>
    Public Sub Assign_without_a_drawer_is_refused()
        Dim f = Screens.Open(Of frm_assign_PRIRATEC)("Assign")
        f.ddl_UserQA.SelectedValue = 9102
        ' an office with no cabinets leaves no drawer behind
        f.ddl_office.SelectedValue = 9102
        Assert.Equal({0, 0}, {f.ddl_cabinet.Items.Count, f.ddl_drawer.Items.Count})
        Using d As New Dialogs
            f.Button1.PerformClick()
            ' The drawer message is the only one expected, even though no entry user was picked
            ' either.
            Assert.Equal({"Select Drawer."}, d.Messages)
        End Using
        ' count(*) comes back as a Long, so the expected value is 0L.
        Assert.Equal(0L, Db.Scalar("select count(*) from files where file_id between 9101 and 9103 and qa_user is not null"))
    End Sub
End Class
