' Looks up premise records by address and passes the chosen one to the PRIRATEC_EntryTest form.
' The constructor fills five lookup combo boxes from Fill_combo_clientapp, puts the caller's
' address parts into them, and runs the Get_Add_Premise search at once. The Search button reruns
' that search with whatever the user has edited. Picking a town reloads the street-name list.
' Double-clicking a result row copies its cells into one of two field sets on PRIRATEC_EntryTest,
' chosen by that form's cmb_formtype text, and then closes this form.
Imports System.Data
Imports System.Data.Sql
Imports System.Data.SqlClient

Namespace Service_Order_DRATAVIO
Public Class Get_premisePRIRATEC

    ''' <summary>
    ''' Both connections are built from the same commonUser.Common.conn string. conn is opened and
    ''' closed around the premise search, and conn1 is the connection the combo-list commands run
    ''' on.
    ''' </summary>
    Dim conn As New SqlClient.SqlConnection(commonUser.Common.conn)
    Dim conn1 As New SqlClient.SqlConnection(commonUser.Common.conn)
    Dim cmd As SqlClient.SqlCommand = Nothing

    ''' <summary>
    ''' ADDR_SUFFIX_CD is only shown in cmb_1_add4_1. The search sends the house number, both
    ''' prefixes, the street name, the street suffix and the town, so an address suffix supplied
    ''' here does not narrow the first result.
    ''' </summary>
    Public Sub New(ByVal house_no As String, _
                   ByVal ADDR_PREFIX_1 As String, _
                   ByVal ADDR_PREFIX_2 As String, _
                  ByVal STREET_NM As String, _
                  ByVal ADDR_SUFFIX_CD As String, _
                  ByVal STREET_SUFFIX_CD As String, _
                  ByVal TOWN_NM As String)

        InitializeComponent()

        ' The lists are bound before the Text assignments below. This keeps the caller's values on
        ' screen instead of letting them be replaced by the first item that each Fill_ComboFields
        ' call selects.
        load_ddls()
        cmb_1_city.Text = TOWN_NM
        txt_1_add1.Text = house_no
        cmb_1_add2.Text = ADDR_PREFIX_1
        cmb_1_add2_1.Text = ADDR_PREFIX_2
        cmb_1_add3.Text = STREET_NM
        cmb_1_add4_1.Text = ADDR_SUFFIX_CD
        cmb_1_add4.Text = STREET_SUFFIX_CD
        ' Searching from the constructor shows matches as soon as the form opens. A house number
        ' that is blank makes get_premiseno_CITY return without querying, so the grid starts
        ' empty.
        get_premiseno_CITY(txt_1_add1.Text.Trim, cmb_1_add2.Text.Trim, cmb_1_add2_1.Text.Trim, cmb_1_add3.Text.Trim, cmb_1_add4.Text.Trim, cmb_1_city.Text.Trim)

    End Sub

    Private Sub Get_premise_Load(sender As Object, e As EventArgs) Handles MyBase.Load


    End Sub

    ''' <summary>
    ''' Binds comboField to the rows Fill_combo_clientapp returns for the list name in cmdText,
    ''' showing and using the t_values column. Any failure, including an empty result where
    ''' selecting index 0 throws, is shown in a message box and not passed to the caller, so
    ''' load_ddls goes on to the next list.
    ''' </summary>
    Private Sub Fill_ComboFields(ByVal comboField As ComboBox, ByVal cmdText As String)
        Try
            Dim cmd As New SqlCommand
            cmd.CommandText = "Fill_combo_clientapp "
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Connection = conn1
            cmd.Parameters.AddWithValue("searchtext", cmdText)

            ' Opening only when the connection is closed lets the call run even if conn1 is
            ' already open. The Finally closes it in either case.
            If conn1.State = ConnectionState.Closed Then
                conn1.Open()
            End If

            Dim ds As New DataSet
            Dim da As SqlDataAdapter
            ds.Tables.Clear()
            da = New SqlDataAdapter(cmd)
            da.Fill(ds)
            comboField.DataSource = ds.Tables(0)
            comboField.DisplayMember = "t_values"
            comboField.ValueMember = "t_values"
            ' For cmb_1_city, binding and selecting the first row raise SelectedIndexChanged, and
            ' that is how the street list first gets filled.
            comboField.SelectedIndex = 0
        Catch ex As Exception
            MessageBox.Show(ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            If conn1.State = ConnectionState.Open Then
                conn1.Close()
            End If
            cmd = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Each list is filled by its own call to Fill_combo_clientapp, and the strings passed are the
    ''' list names that procedure searches by. cmb_1_add3 is not among them because its street names
    ''' depend on the town and are loaded by load_streetname.
    ''' </summary>
    Private Sub load_ddls()


        Fill_ComboFields(cmb_1_add2, "ADDR_PREFIX_1")
        Fill_ComboFields(cmb_1_add2_1, "ADDR_PREFIX_2")
        Fill_ComboFields(cmb_1_add4_1, "ADDR_SUFFIX_CD")
        Fill_ComboFields(cmb_1_add4, "STREET_SUFFIX_CD")
        Fill_ComboFields(cmb_1_city, "TOWN_NM")


    End Sub


    ''' <summary>
    ''' Binds comboField to the street_nm values that get_streetname_city returns for the trimmed
    ''' town. SelectedIndex -1 leaves no street chosen, so the user must pick or type one instead of
    ''' getting the first street by default.
    ''' </summary>
    Private Sub load_streetname(ByVal comboField As ComboBox, ByVal CITY As String)
        Try

            If conn.State = ConnectionState.Closed Then conn.Open()


            Dim cmd1 As New SqlCommand
            cmd1.CommandText = "get_streetname_city "
            cmd1.CommandType = CommandType.StoredProcedure
            cmd1.Connection = conn1
            cmd1.Parameters.AddWithValue("city", CITY.Trim)
            Dim ds As New DataSet
            Dim da As SqlDataAdapter
            ds.Tables.Clear()
            da = New SqlDataAdapter(cmd1)
            da.Fill(ds)
            comboField.DataSource = ds.Tables(0)
            comboField.DisplayMember = "street_nm"
            comboField.ValueMember = "street_nm"
            comboField.SelectedIndex = -1


        Catch ex As Exception
            MessageBox.Show(ex.Message, Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If

        End Try
    End Sub


    Private Sub cmb_1_city_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_1_city.SelectedIndexChanged
        ' While a DataTable is being bound, SelectedIndexChanged can fire before DisplayMember
        ' takes effect, and at that moment the combo text is the row object's type name. Skipping
        ' that case avoids a street lookup for a town with that name.
        If cmb_1_city.Text = "System.Data.DataRowView" Then
            Exit Sub
        End If

        ' Typed text that matches no list entry leaves SelectedIndex at -1, so the street list is
        ' reloaded only when a real town row is chosen.
        If cmb_1_city.SelectedIndex < 0 Then
            Exit Sub
        End If

        load_streetname(cmb_1_add3, cmb_1_city.Text)

    End Sub

    ''' <summary>
    ''' Reruns the search with the current box contents. As in the constructor, cmb_1_add4_1 is not
    ''' sent.
    ''' </summary>
    Private Sub btn_Search_Click(sender As Object, e As EventArgs) Handles btn_Search.Click
        get_premiseno_CITY(txt_1_add1.Text.Trim, cmb_1_add2.Text.Trim, cmb_1_add2_1.Text.Trim, cmb_1_add3.Text.Trim, cmb_1_add4.Text.Trim, cmb_1_city.Text.Trim)

    End Sub

    ''' <summary>
    ''' Fills gdv_overall with the rows Get_Add_Premise returns for the given address parts, each
    ''' trimmed before it is sent. A house number that is empty after trimming, such as "   ", ends
    ''' the method before any query and leaves the grid as it was.
    ''' </summary>
    Private Sub get_premiseno_CITY(ByVal HOUSE_NO As String, ByVal ADDR_PREFIX_1 As String, _
                         ByVal ADDR_PREFIX_2 As String, _
                        ByVal STREET_NM As String, _
                        ByVal STREET_SUFFIX_CD As String, _
                        ByVal TOWN_NM As String)

        If conn.State = ConnectionState.Closed Then conn.Open()

        If HOUSE_NO.Trim.Length = 0 Then
            conn.Close()
            Exit Sub
        End If
        Dim sqldr As SqlDataReader = Nothing

        Dim sqlcmd As New SqlCommand
        sqlcmd.CommandText = "Get_Add_Premise"
        sqlcmd.CommandType = CommandType.StoredProcedure
        sqlcmd.Connection = conn
        sqlcmd.Parameters.AddWithValue("HOUSE_NO", HOUSE_NO.Trim)
        sqlcmd.Parameters.AddWithValue("ADDR_PREFIX_1", ADDR_PREFIX_1.Trim)
        sqlcmd.Parameters.AddWithValue("ADDR_PREFIX_2", ADDR_PREFIX_2.Trim)
        sqlcmd.Parameters.AddWithValue("STREET_NM", STREET_NM.Trim)
        sqlcmd.Parameters.AddWithValue("STREET_SUFFIX_CD", STREET_SUFFIX_CD.Trim)
        sqlcmd.Parameters.AddWithValue("TOWN_NM", TOWN_NM.Trim)

        Try
            If (conn.State <> ConnectionState.Open) Then
                conn.Open()
            End If
            Dim ds As New DataSet
            Dim da As SqlDataAdapter
            da = New SqlDataAdapter(sqlcmd)
            da.Fill(ds)
            gdv_overall.DataSource = ds.Tables(0)
            ' Widths are set by position, so the result needs at least ten columns. With fewer,
            ' the indexing throws and the error goes to the message box after the grid has already
            ' been bound. Column 2, which the double-click copies to the street-number box, gets
            ' 90 pixels, and each of the other listed columns gets 60.
            gdv_overall.Columns(2).Width = 90
            gdv_overall.Columns(3).Width = 60
            gdv_overall.Columns(4).Width = 60
            gdv_overall.Columns(6).Width = 60
            gdv_overall.Columns(7).Width = 60
            gdv_overall.Columns(8).Width = 60
            gdv_overall.Columns(9).Width = 60

        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' The Finally closes conn whether the fill worked or not, so the check after the Try
            ' normally finds it already closed.
            If (conn.State <> ConnectionState.Closed) Then
                conn.Close()
            End If
        End Try

        If (conn.State = ConnectionState.Open) Then
            conn.Close()
        End If
    End Sub

    ''' <summary>
    ''' Copies the selected row to PRIRATEC_EntryTest. Cells are read by position 0 to 22, so the
    ''' selection must supply those 23 cells in column order. A DBNull in any of cells 1 to 22
    ''' leaves the matching field empty. A DBNull premise number in cell 0 stops the copy and keeps
    ''' this form open.
    ''' </summary>
    Private Sub gdv_overall_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles gdv_overall.CellDoubleClick

        If gdv_overall.Rows.Count = 0 Then
            Exit Sub
        End If
        If gdv_overall.SelectedRows Is Nothing Then
            Exit Sub
        End If
        If IsDBNull(gdv_overall.SelectedCells.Item(0).Value) Then
            Exit Sub
        End If
        Dim premiseno As String = ""
        Dim sub1 As String = "", sub2 As String = "", prefix As String = "", streetname As String = "", suffix As String = ""
        Dim [type] As String = "", apt As String = "", BLVD As String = "", suit As String = "", lot As String = "", county As String = ""
        Dim RR As String = "", gridcode As String = "", citname As String = "", twname As String = "", zipcode As String = ""
        Dim Townname As String = "", Taxdistrict As String = "", LOA As String = "", DEVNAME As String = ""
        Dim LOADESC As String = ""
        Dim SITE As String = ""

        premiseno = gdv_overall.SelectedCells.Item(0).Value

        If Not IsDBNull(gdv_overall.SelectedCells.Item(1).Value) Then
            citname = gdv_overall.SelectedCells.Item(1).Value
        End If

        If Not IsDBNull(gdv_overall.SelectedCells.Item(2).Value) Then
            sub1 = gdv_overall.SelectedCells.Item(2).Value
        End If

        If Not IsDBNull(gdv_overall.SelectedCells.Item(3).Value) Then
            sub2 = gdv_overall.SelectedCells.Item(3).Value
        End If

        If Not IsDBNull(gdv_overall.SelectedCells.Item(4).Value) Then
            prefix = gdv_overall.SelectedCells.Item(4).Value
        End If

        If Not IsDBNull(gdv_overall.SelectedCells.Item(5).Value) Then
            streetname = gdv_overall.SelectedCells.Item(5).Value
        End If

        If Not IsDBNull(gdv_overall.SelectedCells.Item(6).Value) Then
            apt = gdv_overall.SelectedCells.Item(6).Value
        End If

        If Not IsDBNull(gdv_overall.SelectedCells.Item(7).Value) Then
            BLVD = gdv_overall.SelectedCells.Item(7).Value
        End If

        If Not IsDBNull(gdv_overall.SelectedCells.Item(8).Value) Then
            suit = gdv_overall.SelectedCells.Item(8).Value
        End If

        If Not IsDBNull(gdv_overall.SelectedCells.Item(9).Value) Then
            lot = gdv_overall.SelectedCells.Item(9).Value
        End If

        If Not IsDBNull(gdv_overall.SelectedCells.Item(10).Value) Then
            suffix = gdv_overall.SelectedCells.Item(10).Value
        End If

        If Not IsDBNull(gdv_overall.SelectedCells.Item(11).Value) Then
            [type] = gdv_overall.SelectedCells.Item(11).Value
        End If

        If Not IsDBNull(gdv_overall.SelectedCells.Item(12).Value) Then
            zipcode = gdv_overall.SelectedCells.Item(12).Value
        End If

        If Not IsDBNull(gdv_overall.SelectedCells.Item(13).Value) Then
            county = gdv_overall.SelectedCells.Item(13).Value
        End If

        If Not IsDBNull(gdv_overall.SelectedCells.Item(14).Value) Then
            twname = gdv_overall.SelectedCells.Item(14).Value
        End If

        If Not IsDBNull(gdv_overall.SelectedCells.Item(15).Value) Then
            RR = gdv_overall.SelectedCells.Item(15).Value
        End If

        If Not IsDBNull(gdv_overall.SelectedCells.Item(16).Value) Then
            gridcode = gdv_overall.SelectedCells.Item(16).Value
        End If

        If Not IsDBNull(gdv_overall.SelectedCells.Item(17).Value) Then
            Taxdistrict = gdv_overall.SelectedCells.Item(17).Value
        End If

        If Not IsDBNull(gdv_overall.SelectedCells.Item(18).Value) Then
            DEVNAME = gdv_overall.SelectedCells.Item(18).Value
        End If

        If Not IsDBNull(gdv_overall.SelectedCells.Item(19).Value) Then
            LOA = gdv_overall.SelectedCells.Item(19).Value
        End If

        If Not IsDBNull(gdv_overall.SelectedCells.Item(20).Value) Then
            LOADESC = gdv_overall.SelectedCells.Item(20).Value
        End If
        If Not IsDBNull(gdv_overall.SelectedCells.Item(21).Value) Then
            Townname = gdv_overall.SelectedCells.Item(21).Value
        End If
        If Not IsDBNull(gdv_overall.SelectedCells.Item(22).Value) Then
            SITE = gdv_overall.SelectedCells.Item(22).Value

        End If

        Dim fullunitno As String = apt + " " + BLVD + " " + suit + " " + lot

        ' The target field set follows PRIRATEC_EntryTest's form type. "Service Record" fills the
        ' first set, and "Service Record-2" fills the set whose names end in 2. Any other form
        ' type copies nothing, but this form still closes below.
        If PRIRATEC_EntryTest.cmb_formtype.Text.Trim = "Service Record" Then

            ' sub1, taken from cell 2, fills the street-number box, and sub2, from cell 3, fills
            ' ddl_Sub1.
            PRIRATEC_EntryTest.txt_StreetNo.Text = sub1
            PRIRATEC_EntryTest.ddl_Sub1.Text = sub2
            PRIRATEC_EntryTest.ddl_Prefix.Text = prefix
            PRIRATEC_EntryTest.ddl_StreetName.Text = streetname
            PRIRATEC_EntryTest.ddl_suffix.Text = suffix
            PRIRATEC_EntryTest.ddl_Type.Text = [type]
            PRIRATEC_EntryTest.ddl_CityName.Text = citname
            PRIRATEC_EntryTest.ddl_TownshipName.Text = Townname

            PRIRATEC_EntryTest.txt_PremiseNo.Text = premiseno

            PRIRATEC_EntryTest.txt_APT.Text = apt
            PRIRATEC_EntryTest.txt_BLVD.Text = BLVD
            PRIRATEC_EntryTest.txt_SUITE.Text = suit
            PRIRATEC_EntryTest.txt_LOT.Text = lot

            PRIRATEC_EntryTest.ddl_CountyName.Text = county

            PRIRATEC_EntryTest.txt_RuralRoute.Text = RR

            PRIRATEC_EntryTest.txt_GridCode.Text = gridcode
            PRIRATEC_EntryTest.txt_zipcode.Text = zipcode
            PRIRATEC_EntryTest.txt_TaxDistrict.Text = Taxdistrict
            ' In this set LOA goes only to ddl_LOA, and LOADESC is not written anywhere.
            PRIRATEC_EntryTest.ddl_LOA.Text = LOA
            PRIRATEC_EntryTest.txt_Development.Text = DEVNAME
            PRIRATEC_EntryTest.txt_SiteID.Text = SITE
            PRIRATEC_EntryTest.ddl_CountyName.Focus()

        ElseIf PRIRATEC_EntryTest.cmb_formtype.Text.Trim = "Service Record-2" Then

            PRIRATEC_EntryTest.txt_StreetNo2.Text = sub1
            PRIRATEC_EntryTest.ddl_Sub1_2.Text = sub2
            PRIRATEC_EntryTest.ddl_Prefix2.Text = prefix
            PRIRATEC_EntryTest.ddl_StreetName2.Text = streetname
            PRIRATEC_EntryTest.ddl_suffix2.Text = suffix
            PRIRATEC_EntryTest.ddl_Type2.Text = [type]
            PRIRATEC_EntryTest.ddl_CityName2.Text = citname
            PRIRATEC_EntryTest.ddl_TownshipName2.Text = Townname

            PRIRATEC_EntryTest.txt_PremiseNo2.Text = premiseno

            PRIRATEC_EntryTest.txt_APT2.Text = apt
            PRIRATEC_EntryTest.txt_BLVD2.Text = BLVD
            PRIRATEC_EntryTest.txt_SUITE2.Text = suit
            PRIRATEC_EntryTest.txt_LOT2.Text = lot

            PRIRATEC_EntryTest.ddl_CountyName2.Text = county

            PRIRATEC_EntryTest.txt_RuralRoute2.Text = RR

            PRIRATEC_EntryTest.txt_GridCode2.Text = gridcode
            PRIRATEC_EntryTest.txt_zipcode2.Text = zipcode
            PRIRATEC_EntryTest.txt_TaxDistrict2.Text = Taxdistrict
            PRIRATEC_EntryTest.txt_Development2.Text = DEVNAME
            ' In the second set LOA fills both ddl_LOA2 and txt_OperatingArea2, and LOADESC fills
            ' the location description box.
            PRIRATEC_EntryTest.ddl_LOA2.Text = LOA
            PRIRATEC_EntryTest.txt_OperatingArea2.Text = LOA
            PRIRATEC_EntryTest.txt_LOCdescription2.Text = LOADESC

            PRIRATEC_EntryTest.txt_SiteID2.Text = SITE
            PRIRATEC_EntryTest.ddl_CountyName2.Focus()

        End If
        ' Closing runs after either branch, so one double-click both fills the entry form and
        ' dismisses this search window.
        Me.Close()
    End Sub

End Class
End Namespace
