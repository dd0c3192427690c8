' Lets a user look up premises by address and copy a chosen premise's details into the ViewandQA
' form. The constructor fills the lookup combo boxes from a stored procedure, seeds them with the
' address it is given, and runs a search at once. The Search button repeats that search with
' whatever the user has since edited, and choosing a city reloads the street-name list for that
' city. Double-clicking a result row copies its cells into one of two field groups on ViewandQA,
' picked by that form's form-type combo, and then closes this window. Connections are opened per
' query and closed again before each method returns.
Imports System.Data.SqlClient
Imports Service_Order_DRATAVIO.commonUser


Namespace Service_Order_DRATAVIO
Public Class ViewandGet_premise_PRIRATEC
    ''' <summary>
    ''' Both connections use the same connection string; conn serves the premise search and conn1
    ''' the combo-list queries, and each is opened on demand and closed after its query.
    ''' </summary>
    Dim conn As New SqlConnection(Common.conn)
    Dim conn1 As New SqlConnection(Common.conn)
    ''' <summary>
    ''' Shared command used only by Fill_ComboFields, which rebuilds it on every call and resets it
    ''' to Nothing in Finally; the other methods declare their own local cmd.
    ''' </summary>
    Dim cmd As SqlCommand = Nothing
    Private Sub ViewandGet_premise_PRIRATEC_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Builds the lookup window for a given address: fills the lists, shows the passed address
    ''' parts in the search boxes and immediately runs the premise search with them.
    ''' </summary>
    Public Sub New(ByVal house_no As String, ByVal ADDR_PREFIX_1 As String, ByVal ADDR_PREFIX_2 As String, ByVal STREET_NM As String, ByVal ADDR_SUFFIX_CD As String, ByVal STREET_SUFFIX_CD As String, ByVal TOWN_NM As String)
        InitializeComponent()
        ' The lists must be filled before the text is assigned, because each fill selects item 0
        ' and would overwrite any text set earlier.
        load_ddls()
        ' City is set before the street name because a city selection can reload cmb_1_add3
        ' through the SelectedIndexChanged handler, and load_streetname clears its selection;
        ' assigning STREET_NM afterwards keeps the passed street.
        cmb_1_city.Text = TOWN_NM
        txt_1_add1.Text = house_no
        cmb_1_add2.Text = ADDR_PREFIX_1
        cmb_1_add2_1.Text = ADDR_PREFIX_2
        cmb_1_add3.Text = STREET_NM
        cmb_1_add4_1.Text = ADDR_SUFFIX_CD
        cmb_1_add4.Text = STREET_SUFFIX_CD
        ' ADDR_SUFFIX_CD is shown in cmb_1_add4_1 but is not one of the six values the search
        ' takes.
        get_premiseno_CITY(txt_1_add1.Text.Trim, cmb_1_add2.Text.Trim, cmb_1_add2_1.Text.Trim, cmb_1_add3.Text.Trim, cmb_1_add4.Text.Trim, cmb_1_city.Text.Trim)
    End Sub
    ''' <summary>
    ''' Loads one lookup list: cmdtext names the list, for example "TOWN_NM", and is sent as
    ''' searchtext; the rows come back with a single column t_values used as both display text and
    ''' value. If the procedure returns no rows, setting SelectedIndex to 0 throws, the Catch shows
    ''' the message, and the box stays bound to the empty table.
    ''' </summary>
    Private Sub Fill_ComboFields(ByVal comboField As ComboBox, ByVal cmdtext As String)
        Try
            cmd = New SqlCommand
            cmd.CommandText = "Fill_combo_clientapp "
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Connection = conn1
            cmd.Parameters.AddWithValue("searchtext", cmdtext)
            If conn1.State = ConnectionState.Closed Then
                conn1.Open()
            End If
            Dim da As SqlDataAdapter
            Dim ds As DataSet
            ds = New DataSet()
            ds.Tables.Clear()
            da = New SqlDataAdapter(cmd)
            da.Fill(ds)
            comboField.DataSource = ds.Tables(0)
            comboField.DisplayMember = "t_values"
            comboField.ValueMember = "t_values"
            ' Selecting the first item also raises SelectedIndexChanged, so filling the city list
            ' can trigger a street-name load for that first city.
            comboField.SelectedIndex = 0
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            If conn1.State = ConnectionState.Open Then
                conn1.Close()
            End If
            cmd = Nothing
        End Try
    End Sub
    Private Sub load_ddls()
        Call Fill_ComboFields(Me.cmb_1_add2, ("ADDR_PREFIX_1"))
        Call Fill_ComboFields(Me.cmb_1_add2_1, ("ADDR_PREFIX_2"))
        Call Fill_ComboFields(Me.cmb_1_add4_1, ("ADDR_SUFFIX_CD"))
        Call Fill_ComboFields(Me.cmb_1_add4, ("STREET_SUFFIX_CD"))
        Call Fill_ComboFields(Me.cmb_1_city, ("TOWN_NM"))
    End Sub
    ''' <summary>
    ''' Binds the street names for one city, read from column street_nm, and leaves nothing selected
    ''' so the street box starts empty until the caller or user sets it.
    ''' </summary>
    Private Sub load_streetname(ByVal comboField As ComboBox, ByVal CITY As String)
        Try
            If conn.State = ConnectionState.Closed Then
                conn.Open()
            End If
            Dim cmd As New SqlCommand
            cmd.CommandText = "get_streetname_city "
            cmd.CommandType = CommandType.StoredProcedure
            cmd.Connection = conn1
            cmd.Parameters.AddWithValue("city", CITY.Trim)

            Dim da As SqlDataAdapter
            Dim ds As DataSet
            ds = New DataSet()
            ds.Tables.Clear()
            da = New SqlDataAdapter(cmd)
            da.Fill(ds)
            comboField.DataSource = ds.Tables(0)
            comboField.DisplayMember = "street_nm"
            comboField.ValueMember = "street_nm"
            ' Setting -1 clears the displayed text, which is why callers assign any street name
            ' only after this runs.
            comboField.SelectedIndex = -1
        Catch ex As Exception
            MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
        End Try
    End Sub
    Private Sub cmb_1_city_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_1_city.SelectedIndexChanged
        ' While a DataTable is being bound, SelectedIndexChanged can fire before DisplayMember is
        ' set, and Text then reads as the row type name; those calls are skipped so the street
        ' query is never sent that string as a city.
        If cmb_1_city.Text = "System.Data.DataRowView" Then
            Exit Sub
        End If
        ' An index of -1 means no list item is chosen, so there is no city to query.
        If cmb_1_city.SelectedIndex < 0 Then
            Exit Sub
        End If
        Call load_streetname(cmb_1_add3, cmb_1_city.Text)
    End Sub

    Private Sub btn_Search_Click(sender As Object, e As EventArgs) Handles btn_Search.Click
        Call get_premiseno_CITY(txt_1_add1.Text.Trim, cmb_1_add2.Text.Trim, cmb_1_add2_1.Text.Trim, cmb_1_add3.Text.Trim, cmb_1_add4.Text.Trim, cmb_1_city.Text.Trim)
    End Sub
    ''' <summary>
    ''' Runs Get_Add_Premise with the six trimmed address parts and binds its first result table to
    ''' gdv_overall. An empty or blank house number returns at once without querying, leaving the
    ''' grid as it was; for example, opening the form with house_no " " shows an empty grid.
    ''' </summary>
    Private Sub get_premiseno_CITY(ByVal HOUSE_NO As String, ByVal ADDR_PREFIX_1 As String, ByVal ADDR_PREFIX_2 As String, ByVal STREET_NM As String, ByVal STREET_SUFFIX_CD As String, ByVal TOWN_NM As String)
        If conn.State = ConnectionState.Closed Then
            conn.Open()
        End If
        If HOUSE_NO.Trim.Length = 0 Then
            ' The connection was opened just above, so it is closed here before the early return.
            conn.Close()
            Exit Sub
        End If
        Dim reader As SqlDataReader = Nothing
        Dim cmd As New SqlCommand
        cmd.CommandText = "Get_Add_Premise"
        cmd.CommandType = CommandType.StoredProcedure
        cmd.Connection = conn

        cmd.Parameters.AddWithValue("HOUSE_NO", HOUSE_NO.Trim)
        cmd.Parameters.AddWithValue("ADDR_PREFIX_1", ADDR_PREFIX_1.Trim)
        cmd.Parameters.AddWithValue("ADDR_PREFIX_2", ADDR_PREFIX_2.Trim)
        cmd.Parameters.AddWithValue("STREET_NM", STREET_NM.Trim)
        cmd.Parameters.AddWithValue("STREET_SUFFIX_CD", STREET_SUFFIX_CD.Trim)
        cmd.Parameters.AddWithValue("TOWN_NM", TOWN_NM.Trim)

        Try
            ' The connection was opened at the top of the method; this check reopens it only if it
            ' is not open by the time the query runs.
            If (conn.State <> ConnectionState.Open) Then
                conn.Open()
            End If
            Dim da As SqlDataAdapter
            Dim ds As DataSet
            ds = New DataSet()
            da = New SqlDataAdapter(cmd)
            da.Fill(ds)
            Me.gdv_overall.DataSource = ds.Tables(0)
            ' Widths address columns by position, so the result needs at least ten columns; with
            ' fewer, the exception is reported by the Catch while the grid still shows the new
            ' data with default widths.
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
            If conn.State <> ConnectionState.Closed Then
                conn.Close()
            End If

        End Try

        If conn.State = ConnectionState.Open Then
            conn.Close()
        End If
    End Sub

    ''' <summary>
    ''' Reads the selected cells by position into strings and writes them into ViewandQA. Cell 0
    ''' holds the premise number and must not be DBNull, otherwise nothing happens; any other DBNull
    ''' cell leaves its string as "".
    ''' </summary>
    Private Sub gdv_overall_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs) Handles gdv_overall.CellDoubleClick
        If gdv_overall.Rows.Count = 0 Then
            Exit Sub
        End If
        If gdv_overall.SelectedRows Is Nothing Then
            Exit Sub
        End If
        If IsDBNull(gdv_overall.SelectedCells(0).Value) Then
            Exit Sub
        End If

        Dim PREMISE_NO As String = ""
        Dim str_add2_1 As String = ""
        Dim HOUSE_NO As String = ""
        Dim str_add1 As String = ""
        Dim ADDR_PREFIX_1 As String = ""
        Dim str_add2 As String = ""
        Dim STREET_NM As String = ""
        Dim ADDR_SUFFIX_CD As String = ""
        Dim STREET_SUFFIX_CD As String = ""
        Dim str_add3 As String = ""
        Dim ADDR_PREFIX_2 As String = ""
        Dim str_add1_1 As String = ""
        Dim UNIT_BLDG_NO As String = ""
        Dim UNIT_BLDG_TYPE As String = ""
        Dim STATE As String = ""
        Dim COUNTY_NM As String = ""
        Dim CITY_NM As String = ""
        Dim ZIP_CODE As String = ""
        Dim ZIP_4 As String = ""
        Dim OPERATING_AREA_ID As String = ""
        Dim DIVISION_NM As String = ""
        Dim REGION_NM As String = ""
        Dim SRVC_LOC_DESC As String = ""

        Dim strvalue As String = ""
        ' Cells 0 through 22 are read, 23 in all. Each ViewandQA control below receives the string
        ' listed in its own assignment, whatever the control's name suggests; for example cell 6,
        ' held in STREET_NM, is written to txt_APT, and cell 12, held in UNIT_BLDG_NO, goes to
        ' txt_zipcode.
        PREMISE_NO = gdv_overall.SelectedCells(0).Value
        If Not IsDBNull(gdv_overall.SelectedCells(1).Value) Then
            str_add2_1 = gdv_overall.SelectedCells(1).Value
        End If
        If Not IsDBNull(gdv_overall.SelectedCells(2).Value) Then
            HOUSE_NO = gdv_overall.SelectedCells(2).Value
        End If
        If Not IsDBNull(gdv_overall.SelectedCells(3).Value) Then
            str_add1 = gdv_overall.SelectedCells(3).Value
        End If
        If Not IsDBNull(gdv_overall.SelectedCells(4).Value) Then
            ADDR_PREFIX_1 = gdv_overall.SelectedCells(4).Value
        End If
        If Not IsDBNull(gdv_overall.SelectedCells(5).Value) Then
            str_add2 = gdv_overall.SelectedCells(5).Value
        End If
        If Not IsDBNull(gdv_overall.SelectedCells(6).Value) Then
            STREET_NM = gdv_overall.SelectedCells(6).Value
        End If
        If Not IsDBNull(gdv_overall.SelectedCells(7).Value) Then
            ADDR_SUFFIX_CD = gdv_overall.SelectedCells(7).Value
        End If
        If Not IsDBNull(gdv_overall.SelectedCells(8).Value) Then
            STREET_SUFFIX_CD = gdv_overall.SelectedCells(8).Value
        End If
        If Not IsDBNull(gdv_overall.SelectedCells(9).Value) Then
            str_add3 = gdv_overall.SelectedCells(9).Value
        End If
        If Not IsDBNull(gdv_overall.SelectedCells(10).Value) Then
            ADDR_PREFIX_2 = gdv_overall.SelectedCells(10).Value
        End If
        If Not IsDBNull(gdv_overall.SelectedCells(11).Value) Then
            str_add1_1 = gdv_overall.SelectedCells(11).Value
        End If
        If Not IsDBNull(gdv_overall.SelectedCells(12).Value) Then
            UNIT_BLDG_NO = gdv_overall.SelectedCells(12).Value
        End If
        If Not IsDBNull(gdv_overall.SelectedCells(13).Value) Then
            UNIT_BLDG_TYPE = gdv_overall.SelectedCells(13).Value
        End If
        If Not IsDBNull(gdv_overall.SelectedCells(14).Value) Then
            STATE = gdv_overall.SelectedCells(14).Value
        End If
        If Not IsDBNull(gdv_overall.SelectedCells(15).Value) Then
            COUNTY_NM = gdv_overall.SelectedCells(15).Value
        End If
        If Not IsDBNull(gdv_overall.SelectedCells(16).Value) Then
            CITY_NM = gdv_overall.SelectedCells(16).Value
        End If
        If Not IsDBNull(gdv_overall.SelectedCells(17).Value) Then
            ZIP_CODE = gdv_overall.SelectedCells(17).Value
        End If
        If Not IsDBNull(gdv_overall.SelectedCells(18).Value) Then
            ZIP_4 = gdv_overall.SelectedCells(18).Value
        End If
        If Not IsDBNull(gdv_overall.SelectedCells(19).Value) Then
            OPERATING_AREA_ID = gdv_overall.SelectedCells(19).Value
        End If
        If Not IsDBNull(gdv_overall.SelectedCells(20).Value) Then
            DIVISION_NM = gdv_overall.SelectedCells(20).Value
        End If
        If Not IsDBNull(gdv_overall.SelectedCells(21).Value) Then
            REGION_NM = gdv_overall.SelectedCells(21).Value
        End If
        If Not IsDBNull(gdv_overall.SelectedCells(22).Value) Then
            SRVC_LOC_DESC = gdv_overall.SelectedCells(22).Value
        End If

        strvalue = STREET_NM & " " & ADDR_SUFFIX_CD & " " & STREET_SUFFIX_CD & " " & str_add3
        If strvalue <> " " Then
        End If

        ' The form-type text on ViewandQA chooses the target group: "Service Record" fills the
        ' controls without a suffix and "Service Record-2" those ending in 2. Any other value
        ' copies nothing, yet this window still closes.
        Dim cmd_typ As String = ViewandQA.cmb_formtype.Text.Trim
        If cmd_typ = "Service Record" Then
            ViewandQA.txt_StreetNo.Text = HOUSE_NO
            ViewandQA.ddl_Sub1.Text = str_add1
            ViewandQA.ddl_Prefix.Text = ADDR_PREFIX_1
            ViewandQA.ddl_StreetName.Text = str_add2
            ViewandQA.ddl_suffix.Text = ADDR_PREFIX_2
            ViewandQA.ddl_Type.Text = str_add1_1
            ViewandQA.ddl_CityName.Text = str_add2_1
            ViewandQA.ddl_TownshipName.Text = REGION_NM
            ViewandQA.txt_PremiseNo.Text = PREMISE_NO
            ViewandQA.txt_APT.Text = STREET_NM
            ViewandQA.txt_BLVD.Text = ADDR_SUFFIX_CD
            ViewandQA.txt_SUITE.Text = STREET_SUFFIX_CD
            ViewandQA.txt_LOT.Text = str_add3
            ViewandQA.ddl_CountyName.Text = UNIT_BLDG_TYPE
            ViewandQA.txt_RuralRoute.Text = COUNTY_NM
            ViewandQA.txt_GridCode.Text = CITY_NM
            ViewandQA.txt_zipcode.Text = UNIT_BLDG_NO
            ViewandQA.txt_TaxDistrict.Text = ZIP_CODE
            ViewandQA.ddl_LOA.Text = OPERATING_AREA_ID
            ViewandQA.txt_Development.Text = ZIP_4
            ViewandQA.txt_SiteID.Text = SRVC_LOC_DESC

        ElseIf cmd_typ = "Service Record-2" Then
            ' Unlike the first group, this one also writes OPERATING_AREA_ID to two controls and
            ' DIVISION_NM to a description box, then moves focus to the comments box so the user
            ' can continue typing there.
            ViewandQA.txt_StreetNo2.Text = HOUSE_NO
            ViewandQA.ddl_Sub1_2.Text = str_add1
            ViewandQA.ddl_Prefix2.Text = ADDR_PREFIX_1
            ViewandQA.ddl_StreetName2.Text = str_add2
            ViewandQA.ddl_suffix2.Text = ADDR_PREFIX_2
            ViewandQA.ddl_Type2.Text = str_add1_1
            ViewandQA.ddl_CityName2.Text = str_add2_1
            ViewandQA.ddl_TownshipName2.Text = REGION_NM
            ViewandQA.txt_PremiseNo2.Text = PREMISE_NO
            ViewandQA.txt_APT2.Text = STREET_NM
            ViewandQA.txt_BLVD2.Text = ADDR_SUFFIX_CD
            ViewandQA.txt_SUITE2.Text = STREET_SUFFIX_CD
            ViewandQA.txt_LOT2.Text = str_add3
            ViewandQA.ddl_CountyName2.Text = UNIT_BLDG_TYPE
            ViewandQA.txt_RuralRoute2.Text = COUNTY_NM
            ViewandQA.txt_GridCode2.Text = CITY_NM
            ViewandQA.txt_zipcode2.Text = UNIT_BLDG_NO
            ViewandQA.txt_TaxDistrict2.Text = ZIP_CODE
            ViewandQA.txt_Development2.Text = ZIP_4
            ViewandQA.ddl_LOA2.Text = OPERATING_AREA_ID
            ViewandQA.txt_OperatingArea2.Text = OPERATING_AREA_ID
            ViewandQA.txt_LOCdescription2.Text = DIVISION_NM
            ViewandQA.txt_SiteID2.Text = SRVC_LOC_DESC
            ViewandQA.txt_Comments2.Focus()
        End If
        ' Runs for every form type once a valid row was double-clicked, returning the user to
        ' ViewandQA.
        Me.Close()
    End Sub
End Class
End Namespace
