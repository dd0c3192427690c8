Namespace Service_Order_DRATAVIO
Partial Class ViewandQA
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.txt_Development = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ddl_STUB = New System.Windows.Forms.ComboBox()
        Me.ddl_EFV = New System.Windows.Forms.ComboBox()
        Me.lbl_STUB = New System.Windows.Forms.Label()
        Me.lbl_EFV1 = New System.Windows.Forms.Label()
        Me.txt_zipcode = New System.Windows.Forms.TextBox()
        Me.txt_TaxDistrict = New System.Windows.Forms.TextBox()
        Me.lbl_zipcode1 = New System.Windows.Forms.Label()
        Me.lbl_TaxDistrict1 = New System.Windows.Forms.Label()
        Me.ddl_ServiceSketch = New System.Windows.Forms.ComboBox()
        Me.lbl_ServiceSketch1 = New System.Windows.Forms.Label()
        Me.txt_RuralRoute = New System.Windows.Forms.TextBox()
        Me.lbl_RuralRoute1 = New System.Windows.Forms.Label()
        Me.ddl_MaterialSize = New System.Windows.Forms.ComboBox()
        Me.txt_MaterialLength = New System.Windows.Forms.TextBox()
        Me.lbl_MaterialLength1 = New System.Windows.Forms.Label()
        Me.lbl_MaterialSize1 = New System.Windows.Forms.Label()
        Me.txt_Remarks = New System.Windows.Forms.TextBox()
        Me.lbl_Remark = New System.Windows.Forms.Label()
        Me.ddl_StreetName = New System.Windows.Forms.ComboBox()
        Me.ddl_LOA = New System.Windows.Forms.ComboBox()
        Me.txt_PremiseNo = New System.Windows.Forms.TextBox()
        Me.lbl_PremiseNo = New System.Windows.Forms.Label()
        Me.ddl_Status = New System.Windows.Forms.ComboBox()
        Me.ddl_TypeService = New System.Windows.Forms.ComboBox()
        Me.ddl_RiserType = New System.Windows.Forms.ComboBox()
        Me.ddl_MaterialType = New System.Windows.Forms.ComboBox()
        Me.ddl_TownshipName = New System.Windows.Forms.ComboBox()
        Me.ddl_CountyName = New System.Windows.Forms.ComboBox()
        Me.ddl_CityName = New System.Windows.Forms.ComboBox()
        Me.ddl_Type = New System.Windows.Forms.ComboBox()
        Me.ddl_suffix = New System.Windows.Forms.ComboBox()
        Me.ddl_Prefix = New System.Windows.Forms.ComboBox()
        Me.ddl_SubDiv = New System.Windows.Forms.ComboBox()
        Me.ddl_Sub1 = New System.Windows.Forms.ComboBox()
        Me.lbl_Type = New System.Windows.Forms.Label()
        Me.lbl_Sub = New System.Windows.Forms.Label()
        Me.txt_RegulatorDt = New System.Windows.Forms.TextBox()
        Me.lbl_RetiredDt = New System.Windows.Forms.Label()
        Me.txt_SercviceDt = New System.Windows.Forms.TextBox()
        Me.lbl_ServiceDt = New System.Windows.Forms.Label()
        Me.lbl_RegulatorDt = New System.Windows.Forms.Label()
        Me.lbl_MaterialType = New System.Windows.Forms.Label()
        Me.lbl_Status = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.btn_quckview = New System.Windows.Forms.Button()
        Me.btn_next = New System.Windows.Forms.Button()
        Me.btn_prev = New System.Windows.Forms.Button()
        Me.wbr_awsfiles = New System.Windows.Forms.WebBrowser()
        Me.txt_passcomment = New System.Windows.Forms.TextBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.btn_vwMsg = New System.Windows.Forms.Button()
        Me.btn_pass = New System.Windows.Forms.Button()
        Me.lbl_TypeService = New System.Windows.Forms.Label()
        Me.txt_GridCode = New System.Windows.Forms.TextBox()
        Me.txt_LinenNo = New System.Windows.Forms.TextBox()
        Me.lbl_GridCode = New System.Windows.Forms.Label()
        Me.lbl_SubdivisionName = New System.Windows.Forms.Label()
        Me.lbl_LinenNumber = New System.Windows.Forms.Label()
        Me.lbl_RiserType = New System.Windows.Forms.Label()
        Me.txt_SiteID = New System.Windows.Forms.TextBox()
        Me.lbl_Suffix = New System.Windows.Forms.Label()
        Me.lbl_StreetName = New System.Windows.Forms.Label()
        Me.lbl_Prefix = New System.Windows.Forms.Label()
        Me.lbl_CountyName = New System.Windows.Forms.Label()
        Me.lbl_CityName = New System.Windows.Forms.Label()
        Me.lbl_TownshipName = New System.Windows.Forms.Label()
        Me.lbl_LOA = New System.Windows.Forms.Label()
        Me.txt_RetireDt = New System.Windows.Forms.TextBox()
        Me.lbl_SiteID = New System.Windows.Forms.Label()
        Me.txt_StreetNo = New System.Windows.Forms.TextBox()
        Me.lbl_StrNo = New System.Windows.Forms.Label()
        Me.Panel_ServiceRecord = New System.Windows.Forms.Panel()
        Me.ddl_MAIN_TYPE = New System.Windows.Forms.ComboBox()
        Me.ddl_MAIN_SIZE = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txt_Comments = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txt_SUITE = New System.Windows.Forms.TextBox()
        Me.txt_BLVD = New System.Windows.Forms.TextBox()
        Me.txt_APT = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txt_LOT = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panel_ServiceRecord2 = New System.Windows.Forms.Panel()
        Me.ddl_MAIN_TYPE2 = New System.Windows.Forms.ComboBox()
        Me.ddl_MAIN_SIZE2 = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txt_SUITE2 = New System.Windows.Forms.TextBox()
        Me.txt_BLVD2 = New System.Windows.Forms.TextBox()
        Me.txt_APT2 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txt_LOT2 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.ddl_ServiceSketch2 = New System.Windows.Forms.ComboBox()
        Me.ddl_STUB2 = New System.Windows.Forms.ComboBox()
        Me.lbl_stub2 = New System.Windows.Forms.Label()
        Me.ddl_EFV2 = New System.Windows.Forms.ComboBox()
        Me.lbl_EFV2 = New System.Windows.Forms.Label()
        Me.txt_MaterialLength2 = New System.Windows.Forms.TextBox()
        Me.lbl_MaterialLength2 = New System.Windows.Forms.Label()
        Me.ddl_MaterialSize2 = New System.Windows.Forms.ComboBox()
        Me.lbl_MaterialSize2 = New System.Windows.Forms.Label()
        Me.ddl_LOA2 = New System.Windows.Forms.ComboBox()
        Me.txt_ContentType2 = New System.Windows.Forms.TextBox()
        Me.lbl_ContentType2 = New System.Windows.Forms.Label()
        Me.lbl_ServiceSketch2 = New System.Windows.Forms.Label()
        Me.txt_Development2 = New System.Windows.Forms.TextBox()
        Me.lbl_development2 = New System.Windows.Forms.Label()
        Me.txt_OperatingArea2 = New System.Windows.Forms.TextBox()
        Me.lbl_OperatingArea2 = New System.Windows.Forms.Label()
        Me.txt_zipcode2 = New System.Windows.Forms.TextBox()
        Me.lbl_zipcode2 = New System.Windows.Forms.Label()
        Me.txt_Comments2 = New System.Windows.Forms.TextBox()
        Me.lbl_Comment2 = New System.Windows.Forms.Label()
        Me.txt_LOCdescription2 = New System.Windows.Forms.TextBox()
        Me.lbl_LOCdescription2 = New System.Windows.Forms.Label()
        Me.txt_TaxDistrict2 = New System.Windows.Forms.TextBox()
        Me.lbl_TaxDistrict2 = New System.Windows.Forms.Label()
        Me.txt_GISID2 = New System.Windows.Forms.TextBox()
        Me.lbl_GISID2 = New System.Windows.Forms.Label()
        Me.txt_RuralRoute2 = New System.Windows.Forms.TextBox()
        Me.lbl_RuralRoute2 = New System.Windows.Forms.Label()
        Me.txt_Remarks2 = New System.Windows.Forms.TextBox()
        Me.lbl_Remark2 = New System.Windows.Forms.Label()
        Me.ddl_StreetName2 = New System.Windows.Forms.ComboBox()
        Me.txt_PremiseNo2 = New System.Windows.Forms.TextBox()
        Me.lbl_PremiseNo2 = New System.Windows.Forms.Label()
        Me.ddl_Status2 = New System.Windows.Forms.ComboBox()
        Me.ddl_TypeService2 = New System.Windows.Forms.ComboBox()
        Me.ddl_RiserType2 = New System.Windows.Forms.ComboBox()
        Me.ddl_MaterialType2 = New System.Windows.Forms.ComboBox()
        Me.ddl_TownshipName2 = New System.Windows.Forms.ComboBox()
        Me.ddl_CountyName2 = New System.Windows.Forms.ComboBox()
        Me.ddl_CityName2 = New System.Windows.Forms.ComboBox()
        Me.ddl_Type2 = New System.Windows.Forms.ComboBox()
        Me.ddl_suffix2 = New System.Windows.Forms.ComboBox()
        Me.ddl_Prefix2 = New System.Windows.Forms.ComboBox()
        Me.ddl_SubDiv2 = New System.Windows.Forms.ComboBox()
        Me.ddl_Sub1_2 = New System.Windows.Forms.ComboBox()
        Me.lbl_Type2 = New System.Windows.Forms.Label()
        Me.lbl_Sub2 = New System.Windows.Forms.Label()
        Me.txt_RegulatorDt2 = New System.Windows.Forms.TextBox()
        Me.lbl_RetireDt2 = New System.Windows.Forms.Label()
        Me.txt_SercviceDt2 = New System.Windows.Forms.TextBox()
        Me.lbl_SercviceDt2 = New System.Windows.Forms.Label()
        Me.lbl_RegulatorDt2 = New System.Windows.Forms.Label()
        Me.lbl_MaterialType2 = New System.Windows.Forms.Label()
        Me.lbl_Status2 = New System.Windows.Forms.Label()
        Me.lbl_TypeService2 = New System.Windows.Forms.Label()
        Me.txt_GridCode2 = New System.Windows.Forms.TextBox()
        Me.txt_LinenNo2 = New System.Windows.Forms.TextBox()
        Me.lbl_GridCode2 = New System.Windows.Forms.Label()
        Me.lbl_Subdiv2 = New System.Windows.Forms.Label()
        Me.lbl_LinenNo2 = New System.Windows.Forms.Label()
        Me.lbl_RiserType2 = New System.Windows.Forms.Label()
        Me.txt_SiteID2 = New System.Windows.Forms.TextBox()
        Me.lbl_Suffix2 = New System.Windows.Forms.Label()
        Me.lbl_StreetName2 = New System.Windows.Forms.Label()
        Me.lbl_Prefix2 = New System.Windows.Forms.Label()
        Me.lbl_County2 = New System.Windows.Forms.Label()
        Me.lbl_City2 = New System.Windows.Forms.Label()
        Me.lbl_Township2 = New System.Windows.Forms.Label()
        Me.lbl_LOA2 = New System.Windows.Forms.Label()
        Me.txt_RetireDt2 = New System.Windows.Forms.TextBox()
        Me.lbl_SiteID2 = New System.Windows.Forms.Label()
        Me.txt_StreetNo2 = New System.Windows.Forms.TextBox()
        Me.lbl_StrNo2 = New System.Windows.Forms.Label()
        Me.btn_submit = New System.Windows.Forms.Button()
        Me.btn_reset = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btn_premiselookup = New System.Windows.Forms.Button()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.cmb_formtype = New System.Windows.Forms.ComboBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.btn_go = New System.Windows.Forms.Button()
        Me.txt_FileStatus = New System.Windows.Forms.TextBox()
        Me.txt_EntryBy = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txt_filedesc = New System.Windows.Forms.TextBox()
        Me.txt_fileid = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.Panel_ServiceRecord.SuspendLayout()
        Me.Panel_ServiceRecord2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'txt_Development
        '
        Me.txt_Development.Location = New System.Drawing.Point(375, 161)
        Me.txt_Development.Name = "txt_Development"
        Me.txt_Development.Size = New System.Drawing.Size(112, 20)
        Me.txt_Development.TabIndex = 18
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(275, 165)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(100, 13)
        Me.Label5.TabIndex = 441
        Me.Label5.Text = "Development:"
        '
        'ddl_STUB
        '
        Me.ddl_STUB.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ddl_STUB.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ddl_STUB.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddl_STUB.FormattingEnabled = True
        Me.ddl_STUB.Location = New System.Drawing.Point(376, 337)
        Me.ddl_STUB.Name = "ddl_STUB"
        Me.ddl_STUB.Size = New System.Drawing.Size(113, 21)
        Me.ddl_STUB.Sorted = True
        Me.ddl_STUB.TabIndex = 32
        '
        'ddl_EFV
        '
        Me.ddl_EFV.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ddl_EFV.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ddl_EFV.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddl_EFV.FormattingEnabled = True
        Me.ddl_EFV.Location = New System.Drawing.Point(127, 337)
        Me.ddl_EFV.Name = "ddl_EFV"
        Me.ddl_EFV.Size = New System.Drawing.Size(113, 21)
        Me.ddl_EFV.Sorted = True
        Me.ddl_EFV.TabIndex = 31
        '
        'lbl_STUB
        '
        Me.lbl_STUB.AutoSize = True
        Me.lbl_STUB.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_STUB.Location = New System.Drawing.Point(326, 342)
        Me.lbl_STUB.Name = "lbl_STUB"
        Me.lbl_STUB.Size = New System.Drawing.Size(49, 13)
        Me.lbl_STUB.TabIndex = 439
        Me.lbl_STUB.Text = "*STUB:"
        '
        'lbl_EFV1
        '
        Me.lbl_EFV1.AutoSize = True
        Me.lbl_EFV1.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_EFV1.Location = New System.Drawing.Point(92, 342)
        Me.lbl_EFV1.Name = "lbl_EFV1"
        Me.lbl_EFV1.Size = New System.Drawing.Size(38, 13)
        Me.lbl_EFV1.TabIndex = 438
        Me.lbl_EFV1.Text = "EFV :"
        '
        'txt_zipcode
        '
        Me.txt_zipcode.Location = New System.Drawing.Point(376, 287)
        Me.txt_zipcode.Name = "txt_zipcode"
        Me.txt_zipcode.Size = New System.Drawing.Size(113, 20)
        Me.txt_zipcode.TabIndex = 28
        '
        'txt_TaxDistrict
        '
        Me.txt_TaxDistrict.Location = New System.Drawing.Point(127, 287)
        Me.txt_TaxDistrict.Name = "txt_TaxDistrict"
        Me.txt_TaxDistrict.Size = New System.Drawing.Size(113, 20)
        Me.txt_TaxDistrict.TabIndex = 27
        '
        'lbl_zipcode1
        '
        Me.lbl_zipcode1.AutoSize = True
        Me.lbl_zipcode1.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_zipcode1.Location = New System.Drawing.Point(295, 291)
        Me.lbl_zipcode1.Name = "lbl_zipcode1"
        Me.lbl_zipcode1.Size = New System.Drawing.Size(80, 13)
        Me.lbl_zipcode1.TabIndex = 433
        Me.lbl_zipcode1.Text = "*ZIP CODE :"
        '
        'lbl_TaxDistrict1
        '
        Me.lbl_TaxDistrict1.AutoSize = True
        Me.lbl_TaxDistrict1.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_TaxDistrict1.Location = New System.Drawing.Point(37, 291)
        Me.lbl_TaxDistrict1.Name = "lbl_TaxDistrict1"
        Me.lbl_TaxDistrict1.Size = New System.Drawing.Size(93, 13)
        Me.lbl_TaxDistrict1.TabIndex = 436
        Me.lbl_TaxDistrict1.Text = "*Tax District:"
        '
        'ddl_ServiceSketch
        '
        Me.ddl_ServiceSketch.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ddl_ServiceSketch.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ddl_ServiceSketch.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddl_ServiceSketch.FormattingEnabled = True
        Me.ddl_ServiceSketch.Location = New System.Drawing.Point(376, 263)
        Me.ddl_ServiceSketch.Name = "ddl_ServiceSketch"
        Me.ddl_ServiceSketch.Size = New System.Drawing.Size(113, 21)
        Me.ddl_ServiceSketch.Sorted = True
        Me.ddl_ServiceSketch.TabIndex = 26
        '
        'lbl_ServiceSketch1
        '
        Me.lbl_ServiceSketch1.AutoSize = True
        Me.lbl_ServiceSketch1.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_ServiceSketch1.Location = New System.Drawing.Point(262, 268)
        Me.lbl_ServiceSketch1.Name = "lbl_ServiceSketch1"
        Me.lbl_ServiceSketch1.Size = New System.Drawing.Size(113, 13)
        Me.lbl_ServiceSketch1.TabIndex = 432
        Me.lbl_ServiceSketch1.Text = "*Service Sketch:"
        '
        'txt_RuralRoute
        '
        Me.txt_RuralRoute.Location = New System.Drawing.Point(127, 264)
        Me.txt_RuralRoute.Name = "txt_RuralRoute"
        Me.txt_RuralRoute.Size = New System.Drawing.Size(113, 20)
        Me.txt_RuralRoute.TabIndex = 25
        '
        'lbl_RuralRoute1
        '
        Me.lbl_RuralRoute1.AutoSize = True
        Me.lbl_RuralRoute1.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_RuralRoute1.Location = New System.Drawing.Point(36, 268)
        Me.lbl_RuralRoute1.Name = "lbl_RuralRoute1"
        Me.lbl_RuralRoute1.Size = New System.Drawing.Size(94, 13)
        Me.lbl_RuralRoute1.TabIndex = 431
        Me.lbl_RuralRoute1.Text = "*Rural Route:"
        '
        'ddl_MaterialSize
        '
        Me.ddl_MaterialSize.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ddl_MaterialSize.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ddl_MaterialSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddl_MaterialSize.FormattingEnabled = True
        Me.ddl_MaterialSize.Location = New System.Drawing.Point(127, 239)
        Me.ddl_MaterialSize.Name = "ddl_MaterialSize"
        Me.ddl_MaterialSize.Size = New System.Drawing.Size(113, 21)
        Me.ddl_MaterialSize.Sorted = True
        Me.ddl_MaterialSize.TabIndex = 23
        '
        'txt_MaterialLength
        '
        Me.txt_MaterialLength.Location = New System.Drawing.Point(376, 240)
        Me.txt_MaterialLength.Name = "txt_MaterialLength"
        Me.txt_MaterialLength.Size = New System.Drawing.Size(113, 20)
        Me.txt_MaterialLength.TabIndex = 24
        '
        'lbl_MaterialLength1
        '
        Me.lbl_MaterialLength1.AutoSize = True
        Me.lbl_MaterialLength1.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_MaterialLength1.Location = New System.Drawing.Point(260, 244)
        Me.lbl_MaterialLength1.Name = "lbl_MaterialLength1"
        Me.lbl_MaterialLength1.Size = New System.Drawing.Size(115, 13)
        Me.lbl_MaterialLength1.TabIndex = 428
        Me.lbl_MaterialLength1.Text = "Material Length:"
        '
        'lbl_MaterialSize1
        '
        Me.lbl_MaterialSize1.AutoSize = True
        Me.lbl_MaterialSize1.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_MaterialSize1.Location = New System.Drawing.Point(29, 244)
        Me.lbl_MaterialSize1.Name = "lbl_MaterialSize1"
        Me.lbl_MaterialSize1.Size = New System.Drawing.Size(101, 13)
        Me.lbl_MaterialSize1.TabIndex = 427
        Me.lbl_MaterialSize1.Text = "*Material Size:"
        '
        'txt_Remarks
        '
        Me.txt_Remarks.Location = New System.Drawing.Point(85, 473)
        Me.txt_Remarks.Name = "txt_Remarks"
        Me.txt_Remarks.Size = New System.Drawing.Size(405, 20)
        Me.txt_Remarks.TabIndex = 40
        '
        'lbl_Remark
        '
        Me.lbl_Remark.AutoSize = True
        Me.lbl_Remark.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Remark.Location = New System.Drawing.Point(16, 476)
        Me.lbl_Remark.Name = "lbl_Remark"
        Me.lbl_Remark.Size = New System.Drawing.Size(71, 13)
        Me.lbl_Remark.TabIndex = 395
        Me.lbl_Remark.Text = "Remarks :"
        '
        'ddl_StreetName
        '
        Me.ddl_StreetName.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ddl_StreetName.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ddl_StreetName.FormattingEnabled = True
        Me.ddl_StreetName.Location = New System.Drawing.Point(172, 32)
        Me.ddl_StreetName.Name = "ddl_StreetName"
        Me.ddl_StreetName.Size = New System.Drawing.Size(192, 21)
        Me.ddl_StreetName.TabIndex = 5
        '
        'ddl_LOA
        '
        Me.ddl_LOA.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ddl_LOA.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ddl_LOA.FormattingEnabled = True
        Me.ddl_LOA.Location = New System.Drawing.Point(127, 186)
        Me.ddl_LOA.Name = "ddl_LOA"
        Me.ddl_LOA.Size = New System.Drawing.Size(113, 21)
        Me.ddl_LOA.Sorted = True
        Me.ddl_LOA.TabIndex = 18
        '
        'txt_PremiseNo
        '
        Me.txt_PremiseNo.Enabled = False
        Me.txt_PremiseNo.Location = New System.Drawing.Point(375, 136)
        Me.txt_PremiseNo.Name = "txt_PremiseNo"
        Me.txt_PremiseNo.Size = New System.Drawing.Size(113, 20)
        Me.txt_PremiseNo.TabIndex = 16
        '
        'lbl_PremiseNo
        '
        Me.lbl_PremiseNo.AutoSize = True
        Me.lbl_PremiseNo.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_PremiseNo.Location = New System.Drawing.Point(288, 139)
        Me.lbl_PremiseNo.Name = "lbl_PremiseNo"
        Me.lbl_PremiseNo.Size = New System.Drawing.Size(87, 13)
        Me.lbl_PremiseNo.TabIndex = 393
        Me.lbl_PremiseNo.Text = "*ASSETNUM:"
        '
        'ddl_Status
        '
        Me.ddl_Status.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ddl_Status.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ddl_Status.FormattingEnabled = True
        Me.ddl_Status.Location = New System.Drawing.Point(376, 395)
        Me.ddl_Status.Name = "ddl_Status"
        Me.ddl_Status.Size = New System.Drawing.Size(113, 21)
        Me.ddl_Status.Sorted = True
        Me.ddl_Status.TabIndex = 36
        '
        'ddl_TypeService
        '
        Me.ddl_TypeService.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ddl_TypeService.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ddl_TypeService.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddl_TypeService.FormattingEnabled = True
        Me.ddl_TypeService.Location = New System.Drawing.Point(376, 311)
        Me.ddl_TypeService.Name = "ddl_TypeService"
        Me.ddl_TypeService.Size = New System.Drawing.Size(113, 21)
        Me.ddl_TypeService.Sorted = True
        Me.ddl_TypeService.TabIndex = 30
        '
        'ddl_RiserType
        '
        Me.ddl_RiserType.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ddl_RiserType.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ddl_RiserType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddl_RiserType.FormattingEnabled = True
        Me.ddl_RiserType.Location = New System.Drawing.Point(127, 213)
        Me.ddl_RiserType.Name = "ddl_RiserType"
        Me.ddl_RiserType.Size = New System.Drawing.Size(113, 21)
        Me.ddl_RiserType.Sorted = True
        Me.ddl_RiserType.TabIndex = 21
        '
        'ddl_MaterialType
        '
        Me.ddl_MaterialType.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ddl_MaterialType.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ddl_MaterialType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddl_MaterialType.FormattingEnabled = True
        Me.ddl_MaterialType.Location = New System.Drawing.Point(378, 212)
        Me.ddl_MaterialType.Name = "ddl_MaterialType"
        Me.ddl_MaterialType.Size = New System.Drawing.Size(110, 21)
        Me.ddl_MaterialType.Sorted = True
        Me.ddl_MaterialType.TabIndex = 22
        '
        'ddl_TownshipName
        '
        Me.ddl_TownshipName.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ddl_TownshipName.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ddl_TownshipName.FormattingEnabled = True
        Me.ddl_TownshipName.Location = New System.Drawing.Point(375, 109)
        Me.ddl_TownshipName.Name = "ddl_TownshipName"
        Me.ddl_TownshipName.Size = New System.Drawing.Size(113, 21)
        Me.ddl_TownshipName.Sorted = True
        Me.ddl_TownshipName.TabIndex = 14
        '
        'ddl_CountyName
        '
        Me.ddl_CountyName.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ddl_CountyName.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ddl_CountyName.FormattingEnabled = True
        Me.ddl_CountyName.Location = New System.Drawing.Point(127, 110)
        Me.ddl_CountyName.Name = "ddl_CountyName"
        Me.ddl_CountyName.Size = New System.Drawing.Size(113, 21)
        Me.ddl_CountyName.Sorted = True
        Me.ddl_CountyName.TabIndex = 13
        '
        'ddl_CityName
        '
        Me.ddl_CityName.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ddl_CityName.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ddl_CityName.FormattingEnabled = True
        Me.ddl_CityName.Location = New System.Drawing.Point(375, 76)
        Me.ddl_CityName.Name = "ddl_CityName"
        Me.ddl_CityName.Size = New System.Drawing.Size(113, 21)
        Me.ddl_CityName.Sorted = True
        Me.ddl_CityName.TabIndex = 12
        '
        'ddl_Type
        '
        Me.ddl_Type.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ddl_Type.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ddl_Type.FormattingEnabled = True
        Me.ddl_Type.Location = New System.Drawing.Point(433, 32)
        Me.ddl_Type.Name = "ddl_Type"
        Me.ddl_Type.Size = New System.Drawing.Size(55, 21)
        Me.ddl_Type.Sorted = True
        Me.ddl_Type.TabIndex = 7
        '
        'ddl_suffix
        '
        Me.ddl_suffix.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ddl_suffix.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ddl_suffix.FormattingEnabled = True
        Me.ddl_suffix.Location = New System.Drawing.Point(375, 32)
        Me.ddl_suffix.Name = "ddl_suffix"
        Me.ddl_suffix.Size = New System.Drawing.Size(49, 21)
        Me.ddl_suffix.Sorted = True
        Me.ddl_suffix.TabIndex = 6
        '
        'ddl_Prefix
        '
        Me.ddl_Prefix.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ddl_Prefix.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ddl_Prefix.FormattingEnabled = True
        Me.ddl_Prefix.Location = New System.Drawing.Point(112, 32)
        Me.ddl_Prefix.Name = "ddl_Prefix"
        Me.ddl_Prefix.Size = New System.Drawing.Size(51, 21)
        Me.ddl_Prefix.Sorted = True
        Me.ddl_Prefix.TabIndex = 4
        '
        'ddl_SubDiv
        '
        Me.ddl_SubDiv.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ddl_SubDiv.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ddl_SubDiv.FormattingEnabled = True
        Me.ddl_SubDiv.Location = New System.Drawing.Point(127, 136)
        Me.ddl_SubDiv.Name = "ddl_SubDiv"
        Me.ddl_SubDiv.Size = New System.Drawing.Size(113, 21)
        Me.ddl_SubDiv.Sorted = True
        Me.ddl_SubDiv.TabIndex = 15
        '
        'ddl_Sub1
        '
        Me.ddl_Sub1.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ddl_Sub1.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ddl_Sub1.BackColor = System.Drawing.SystemColors.Window
        Me.ddl_Sub1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ddl_Sub1.FormattingEnabled = True
        Me.ddl_Sub1.Location = New System.Drawing.Point(61, 32)
        Me.ddl_Sub1.Name = "ddl_Sub1"
        Me.ddl_Sub1.Size = New System.Drawing.Size(45, 21)
        Me.ddl_Sub1.Sorted = True
        Me.ddl_Sub1.TabIndex = 3
        '
        'lbl_Type
        '
        Me.lbl_Type.AutoSize = True
        Me.lbl_Type.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Type.Location = New System.Drawing.Point(433, 12)
        Me.lbl_Type.Name = "lbl_Type"
        Me.lbl_Type.Size = New System.Drawing.Size(47, 13)
        Me.lbl_Type.TabIndex = 377
        Me.lbl_Type.Text = "*Type:"
        '
        'lbl_Sub
        '
        Me.lbl_Sub.AutoSize = True
        Me.lbl_Sub.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Sub.Location = New System.Drawing.Point(61, 12)
        Me.lbl_Sub.Name = "lbl_Sub"
        Me.lbl_Sub.Size = New System.Drawing.Size(36, 13)
        Me.lbl_Sub.TabIndex = 375
        Me.lbl_Sub.Text = "*Sub"
        '
        'txt_RegulatorDt
        '
        Me.txt_RegulatorDt.Location = New System.Drawing.Point(163, 421)
        Me.txt_RegulatorDt.Name = "txt_RegulatorDt"
        Me.txt_RegulatorDt.Size = New System.Drawing.Size(95, 20)
        Me.txt_RegulatorDt.TabIndex = 37
        '
        'lbl_RetiredDt
        '
        Me.lbl_RetiredDt.AutoSize = True
        Me.lbl_RetiredDt.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_RetiredDt.Location = New System.Drawing.Point(275, 425)
        Me.lbl_RetiredDt.Name = "lbl_RetiredDt"
        Me.lbl_RetiredDt.Size = New System.Drawing.Size(100, 13)
        Me.lbl_RetiredDt.TabIndex = 359
        Me.lbl_RetiredDt.Text = "Retired Date :"
        '
        'txt_SercviceDt
        '
        Me.txt_SercviceDt.Location = New System.Drawing.Point(163, 395)
        Me.txt_SercviceDt.Name = "txt_SercviceDt"
        Me.txt_SercviceDt.Size = New System.Drawing.Size(95, 20)
        Me.txt_SercviceDt.TabIndex = 35
        '
        'lbl_ServiceDt
        '
        Me.lbl_ServiceDt.AutoSize = True
        Me.lbl_ServiceDt.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_ServiceDt.Location = New System.Drawing.Point(20, 399)
        Me.lbl_ServiceDt.Name = "lbl_ServiceDt"
        Me.lbl_ServiceDt.Size = New System.Drawing.Size(143, 13)
        Me.lbl_ServiceDt.TabIndex = 355
        Me.lbl_ServiceDt.Text = "Service Install Date :"
        '
        'lbl_RegulatorDt
        '
        Me.lbl_RegulatorDt.AutoSize = True
        Me.lbl_RegulatorDt.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_RegulatorDt.Location = New System.Drawing.Point(6, 425)
        Me.lbl_RegulatorDt.Name = "lbl_RegulatorDt"
        Me.lbl_RegulatorDt.Size = New System.Drawing.Size(157, 13)
        Me.lbl_RegulatorDt.TabIndex = 354
        Me.lbl_RegulatorDt.Text = "Regulator Install Date:"
        '
        'lbl_MaterialType
        '
        Me.lbl_MaterialType.AutoSize = True
        Me.lbl_MaterialType.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_MaterialType.Location = New System.Drawing.Point(270, 217)
        Me.lbl_MaterialType.Name = "lbl_MaterialType"
        Me.lbl_MaterialType.Size = New System.Drawing.Size(105, 13)
        Me.lbl_MaterialType.TabIndex = 353
        Me.lbl_MaterialType.Text = "*Material Type:"
        '
        'lbl_Status
        '
        Me.lbl_Status.AutoSize = True
        Me.lbl_Status.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Status.Location = New System.Drawing.Point(316, 398)
        Me.lbl_Status.Name = "lbl_Status"
        Me.lbl_Status.Size = New System.Drawing.Size(59, 13)
        Me.lbl_Status.TabIndex = 352
        Me.lbl_Status.Text = "Status :"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.btn_quckview)
        Me.GroupBox3.Controls.Add(Me.btn_next)
        Me.GroupBox3.Controls.Add(Me.btn_prev)
        Me.GroupBox3.Controls.Add(Me.wbr_awsfiles)
        Me.GroupBox3.Location = New System.Drawing.Point(515, 42)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(725, 595)
        Me.GroupBox3.TabIndex = 25
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Scanned Record"
        '
        'btn_quckview
        '
        Me.btn_quckview.Location = New System.Drawing.Point(295, 522)
        Me.btn_quckview.Name = "btn_quckview"
        Me.btn_quckview.Size = New System.Drawing.Size(178, 23)
        Me.btn_quckview.TabIndex = 46
        Me.btn_quckview.Text = "Quick View"
        Me.btn_quckview.UseVisualStyleBackColor = True
        '
        'btn_next
        '
        Me.btn_next.Location = New System.Drawing.Point(478, 522)
        Me.btn_next.Name = "btn_next"
        Me.btn_next.Size = New System.Drawing.Size(144, 23)
        Me.btn_next.TabIndex = 44
        Me.btn_next.Text = "NEXT >"
        Me.btn_next.UseVisualStyleBackColor = True
        '
        'btn_prev
        '
        Me.btn_prev.Location = New System.Drawing.Point(121, 522)
        Me.btn_prev.Name = "btn_prev"
        Me.btn_prev.Size = New System.Drawing.Size(168, 23)
        Me.btn_prev.TabIndex = 45
        Me.btn_prev.Text = "< PREV"
        Me.btn_prev.UseVisualStyleBackColor = True
        '
        'wbr_awsfiles
        '
        Me.wbr_awsfiles.Location = New System.Drawing.Point(6, 18)
        Me.wbr_awsfiles.MinimumSize = New System.Drawing.Size(20, 20)
        Me.wbr_awsfiles.Name = "wbr_awsfiles"
        Me.wbr_awsfiles.Size = New System.Drawing.Size(710, 500)
        Me.wbr_awsfiles.TabIndex = 5
        '
        'txt_passcomment
        '
        Me.txt_passcomment.Location = New System.Drawing.Point(8, 17)
        Me.txt_passcomment.Multiline = True
        Me.txt_passcomment.Name = "txt_passcomment"
        Me.txt_passcomment.Size = New System.Drawing.Size(218, 55)
        Me.txt_passcomment.TabIndex = 186
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.btn_vwMsg)
        Me.GroupBox6.Controls.Add(Me.txt_passcomment)
        Me.GroupBox6.Controls.Add(Me.btn_pass)
        Me.GroupBox6.Location = New System.Drawing.Point(525, 574)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(329, 79)
        Me.GroupBox6.TabIndex = 26
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Still Confusion ! Pass the record  to Client for verification"
        '
        'btn_vwMsg
        '
        Me.btn_vwMsg.Location = New System.Drawing.Point(232, 42)
        Me.btn_vwMsg.Name = "btn_vwMsg"
        Me.btn_vwMsg.Size = New System.Drawing.Size(82, 23)
        Me.btn_vwMsg.TabIndex = 187
        Me.btn_vwMsg.Text = "View Msg"
        Me.btn_vwMsg.UseVisualStyleBackColor = True
        '
        'btn_pass
        '
        Me.btn_pass.Location = New System.Drawing.Point(232, 12)
        Me.btn_pass.Name = "btn_pass"
        Me.btn_pass.Size = New System.Drawing.Size(82, 23)
        Me.btn_pass.TabIndex = 184
        Me.btn_pass.Text = "Back to Client"
        Me.btn_pass.UseVisualStyleBackColor = True
        '
        'lbl_TypeService
        '
        Me.lbl_TypeService.AutoSize = True
        Me.lbl_TypeService.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_TypeService.Location = New System.Drawing.Point(258, 316)
        Me.lbl_TypeService.Name = "lbl_TypeService"
        Me.lbl_TypeService.Size = New System.Drawing.Size(117, 13)
        Me.lbl_TypeService.TabIndex = 351
        Me.lbl_TypeService.Text = "*Type Of Service:"
        '
        'txt_GridCode
        '
        Me.txt_GridCode.Location = New System.Drawing.Point(127, 312)
        Me.txt_GridCode.Name = "txt_GridCode"
        Me.txt_GridCode.Size = New System.Drawing.Size(113, 20)
        Me.txt_GridCode.TabIndex = 29
        '
        'txt_LinenNo
        '
        Me.txt_LinenNo.Location = New System.Drawing.Point(376, 187)
        Me.txt_LinenNo.Name = "txt_LinenNo"
        Me.txt_LinenNo.Size = New System.Drawing.Size(113, 20)
        Me.txt_LinenNo.TabIndex = 20
        '
        'lbl_GridCode
        '
        Me.lbl_GridCode.AutoSize = True
        Me.lbl_GridCode.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_GridCode.Location = New System.Drawing.Point(55, 316)
        Me.lbl_GridCode.Name = "lbl_GridCode"
        Me.lbl_GridCode.Size = New System.Drawing.Size(75, 13)
        Me.lbl_GridCode.TabIndex = 343
        Me.lbl_GridCode.Text = "Grid Code:"
        '
        'lbl_SubdivisionName
        '
        Me.lbl_SubdivisionName.AutoSize = True
        Me.lbl_SubdivisionName.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_SubdivisionName.Location = New System.Drawing.Point(4, 139)
        Me.lbl_SubdivisionName.Name = "lbl_SubdivisionName"
        Me.lbl_SubdivisionName.Size = New System.Drawing.Size(126, 13)
        Me.lbl_SubdivisionName.TabIndex = 342
        Me.lbl_SubdivisionName.Text = "Subdivision Name:"
        '
        'lbl_LinenNumber
        '
        Me.lbl_LinenNumber.AutoSize = True
        Me.lbl_LinenNumber.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_LinenNumber.Location = New System.Drawing.Point(275, 191)
        Me.lbl_LinenNumber.Name = "lbl_LinenNumber"
        Me.lbl_LinenNumber.Size = New System.Drawing.Size(100, 13)
        Me.lbl_LinenNumber.TabIndex = 341
        Me.lbl_LinenNumber.Text = "Linen Number:"
        '
        'lbl_RiserType
        '
        Me.lbl_RiserType.AutoSize = True
        Me.lbl_RiserType.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_RiserType.Location = New System.Drawing.Point(51, 217)
        Me.lbl_RiserType.Name = "lbl_RiserType"
        Me.lbl_RiserType.Size = New System.Drawing.Size(79, 13)
        Me.lbl_RiserType.TabIndex = 340
        Me.lbl_RiserType.Text = "Riser Type:"
        '
        'txt_SiteID
        '
        Me.txt_SiteID.Location = New System.Drawing.Point(127, 161)
        Me.txt_SiteID.Name = "txt_SiteID"
        Me.txt_SiteID.Size = New System.Drawing.Size(113, 20)
        Me.txt_SiteID.TabIndex = 17
        '
        'lbl_Suffix
        '
        Me.lbl_Suffix.AutoSize = True
        Me.lbl_Suffix.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Suffix.Location = New System.Drawing.Point(375, 12)
        Me.lbl_Suffix.Name = "lbl_Suffix"
        Me.lbl_Suffix.Size = New System.Drawing.Size(53, 13)
        Me.lbl_Suffix.TabIndex = 338
        Me.lbl_Suffix.Text = "*Suffix:"
        '
        'lbl_StreetName
        '
        Me.lbl_StreetName.AutoSize = True
        Me.lbl_StreetName.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_StreetName.Location = New System.Drawing.Point(169, 12)
        Me.lbl_StreetName.Name = "lbl_StreetName"
        Me.lbl_StreetName.Size = New System.Drawing.Size(99, 13)
        Me.lbl_StreetName.TabIndex = 0
        Me.lbl_StreetName.Text = "*Street Name:"
        '
        'lbl_Prefix
        '
        Me.lbl_Prefix.AutoSize = True
        Me.lbl_Prefix.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Prefix.Location = New System.Drawing.Point(112, 12)
        Me.lbl_Prefix.Name = "lbl_Prefix"
        Me.lbl_Prefix.Size = New System.Drawing.Size(48, 13)
        Me.lbl_Prefix.TabIndex = 333
        Me.lbl_Prefix.Text = "*Prefix"
        '
        'lbl_CountyName
        '
        Me.lbl_CountyName.AutoSize = True
        Me.lbl_CountyName.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_CountyName.Location = New System.Drawing.Point(26, 113)
        Me.lbl_CountyName.Name = "lbl_CountyName"
        Me.lbl_CountyName.Size = New System.Drawing.Size(104, 13)
        Me.lbl_CountyName.TabIndex = 331
        Me.lbl_CountyName.Text = "*County Name:"
        '
        'lbl_CityName
        '
        Me.lbl_CityName.AutoSize = True
        Me.lbl_CityName.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_CityName.Location = New System.Drawing.Point(375, 60)
        Me.lbl_CityName.Name = "lbl_CityName"
        Me.lbl_CityName.Size = New System.Drawing.Size(83, 13)
        Me.lbl_CityName.TabIndex = 330
        Me.lbl_CityName.Text = "*City Name:"
        '
        'lbl_TownshipName
        '
        Me.lbl_TownshipName.AutoSize = True
        Me.lbl_TownshipName.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_TownshipName.Location = New System.Drawing.Point(256, 113)
        Me.lbl_TownshipName.Name = "lbl_TownshipName"
        Me.lbl_TownshipName.Size = New System.Drawing.Size(119, 13)
        Me.lbl_TownshipName.TabIndex = 319
        Me.lbl_TownshipName.Text = "*Township Name:"
        '
        'lbl_LOA
        '
        Me.lbl_LOA.AutoSize = True
        Me.lbl_LOA.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_LOA.Location = New System.Drawing.Point(84, 191)
        Me.lbl_LOA.Name = "lbl_LOA"
        Me.lbl_LOA.Size = New System.Drawing.Size(46, 13)
        Me.lbl_LOA.TabIndex = 315
        Me.lbl_LOA.Text = "*LOA :"
        '
        'txt_RetireDt
        '
        Me.txt_RetireDt.Location = New System.Drawing.Point(376, 421)
        Me.txt_RetireDt.Name = "txt_RetireDt"
        Me.txt_RetireDt.Size = New System.Drawing.Size(113, 20)
        Me.txt_RetireDt.TabIndex = 38
        '
        'lbl_SiteID
        '
        Me.lbl_SiteID.AutoSize = True
        Me.lbl_SiteID.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_SiteID.Location = New System.Drawing.Point(69, 165)
        Me.lbl_SiteID.Name = "lbl_SiteID"
        Me.lbl_SiteID.Size = New System.Drawing.Size(61, 13)
        Me.lbl_SiteID.TabIndex = 240
        Me.lbl_SiteID.Text = "*Site ID:"
        '
        'txt_StreetNo
        '
        Me.txt_StreetNo.Location = New System.Drawing.Point(6, 32)
        Me.txt_StreetNo.Name = "txt_StreetNo"
        Me.txt_StreetNo.Size = New System.Drawing.Size(49, 20)
        Me.txt_StreetNo.TabIndex = 2
        '
        'lbl_StrNo
        '
        Me.lbl_StrNo.AutoSize = True
        Me.lbl_StrNo.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_StrNo.Location = New System.Drawing.Point(6, 12)
        Me.lbl_StrNo.Name = "lbl_StrNo"
        Me.lbl_StrNo.Size = New System.Drawing.Size(54, 13)
        Me.lbl_StrNo.TabIndex = 237
        Me.lbl_StrNo.Text = "*Str No"
        '
        'Panel_ServiceRecord
        '
        Me.Panel_ServiceRecord.BackColor = System.Drawing.Color.Wheat
        Me.Panel_ServiceRecord.Controls.Add(Me.ddl_MAIN_TYPE)
        Me.Panel_ServiceRecord.Controls.Add(Me.ddl_MAIN_SIZE)
        Me.Panel_ServiceRecord.Controls.Add(Me.Label11)
        Me.Panel_ServiceRecord.Controls.Add(Me.Label14)
        Me.Panel_ServiceRecord.Controls.Add(Me.txt_Comments)
        Me.Panel_ServiceRecord.Controls.Add(Me.Label10)
        Me.Panel_ServiceRecord.Controls.Add(Me.Label3)
        Me.Panel_ServiceRecord.Controls.Add(Me.Label2)
        Me.Panel_ServiceRecord.Controls.Add(Me.txt_SUITE)
        Me.Panel_ServiceRecord.Controls.Add(Me.txt_BLVD)
        Me.Panel_ServiceRecord.Controls.Add(Me.txt_APT)
        Me.Panel_ServiceRecord.Controls.Add(Me.Label1)
        Me.Panel_ServiceRecord.Controls.Add(Me.txt_LOT)
        Me.Panel_ServiceRecord.Controls.Add(Me.Label4)
        Me.Panel_ServiceRecord.Controls.Add(Me.txt_Development)
        Me.Panel_ServiceRecord.Controls.Add(Me.Label5)
        Me.Panel_ServiceRecord.Controls.Add(Me.ddl_STUB)
        Me.Panel_ServiceRecord.Controls.Add(Me.ddl_EFV)
        Me.Panel_ServiceRecord.Controls.Add(Me.lbl_STUB)
        Me.Panel_ServiceRecord.Controls.Add(Me.lbl_EFV1)
        Me.Panel_ServiceRecord.Controls.Add(Me.txt_zipcode)
        Me.Panel_ServiceRecord.Controls.Add(Me.txt_TaxDistrict)
        Me.Panel_ServiceRecord.Controls.Add(Me.lbl_zipcode1)
        Me.Panel_ServiceRecord.Controls.Add(Me.lbl_TaxDistrict1)
        Me.Panel_ServiceRecord.Controls.Add(Me.ddl_ServiceSketch)
        Me.Panel_ServiceRecord.Controls.Add(Me.lbl_ServiceSketch1)
        Me.Panel_ServiceRecord.Controls.Add(Me.txt_RuralRoute)
        Me.Panel_ServiceRecord.Controls.Add(Me.lbl_RuralRoute1)
        Me.Panel_ServiceRecord.Controls.Add(Me.ddl_MaterialSize)
        Me.Panel_ServiceRecord.Controls.Add(Me.txt_MaterialLength)
        Me.Panel_ServiceRecord.Controls.Add(Me.lbl_MaterialLength1)
        Me.Panel_ServiceRecord.Controls.Add(Me.lbl_MaterialSize1)
        Me.Panel_ServiceRecord.Controls.Add(Me.txt_Remarks)
        Me.Panel_ServiceRecord.Controls.Add(Me.lbl_Remark)
        Me.Panel_ServiceRecord.Controls.Add(Me.ddl_StreetName)
        Me.Panel_ServiceRecord.Controls.Add(Me.ddl_LOA)
        Me.Panel_ServiceRecord.Controls.Add(Me.txt_PremiseNo)
        Me.Panel_ServiceRecord.Controls.Add(Me.lbl_PremiseNo)
        Me.Panel_ServiceRecord.Controls.Add(Me.ddl_Status)
        Me.Panel_ServiceRecord.Controls.Add(Me.ddl_TypeService)
        Me.Panel_ServiceRecord.Controls.Add(Me.ddl_RiserType)
        Me.Panel_ServiceRecord.Controls.Add(Me.ddl_MaterialType)
        Me.Panel_ServiceRecord.Controls.Add(Me.ddl_TownshipName)
        Me.Panel_ServiceRecord.Controls.Add(Me.ddl_CountyName)
        Me.Panel_ServiceRecord.Controls.Add(Me.ddl_CityName)
        Me.Panel_ServiceRecord.Controls.Add(Me.ddl_Type)
        Me.Panel_ServiceRecord.Controls.Add(Me.ddl_suffix)
        Me.Panel_ServiceRecord.Controls.Add(Me.ddl_Prefix)
        Me.Panel_ServiceRecord.Controls.Add(Me.ddl_SubDiv)
        Me.Panel_ServiceRecord.Controls.Add(Me.ddl_Sub1)
        Me.Panel_ServiceRecord.Controls.Add(Me.lbl_Type)
        Me.Panel_ServiceRecord.Controls.Add(Me.lbl_Sub)
        Me.Panel_ServiceRecord.Controls.Add(Me.txt_RegulatorDt)
        Me.Panel_ServiceRecord.Controls.Add(Me.lbl_RetiredDt)
        Me.Panel_ServiceRecord.Controls.Add(Me.txt_SercviceDt)
        Me.Panel_ServiceRecord.Controls.Add(Me.lbl_ServiceDt)
        Me.Panel_ServiceRecord.Controls.Add(Me.lbl_RegulatorDt)
        Me.Panel_ServiceRecord.Controls.Add(Me.lbl_MaterialType)
        Me.Panel_ServiceRecord.Controls.Add(Me.lbl_Status)
        Me.Panel_ServiceRecord.Controls.Add(Me.lbl_TypeService)
        Me.Panel_ServiceRecord.Controls.Add(Me.txt_GridCode)
        Me.Panel_ServiceRecord.Controls.Add(Me.txt_LinenNo)
        Me.Panel_ServiceRecord.Controls.Add(Me.lbl_GridCode)
        Me.Panel_ServiceRecord.Controls.Add(Me.lbl_SubdivisionName)
        Me.Panel_ServiceRecord.Controls.Add(Me.lbl_LinenNumber)
        Me.Panel_ServiceRecord.Controls.Add(Me.lbl_RiserType)
        Me.Panel_ServiceRecord.Controls.Add(Me.txt_SiteID)
        Me.Panel_ServiceRecord.Controls.Add(Me.lbl_Suffix)
        Me.Panel_ServiceRecord.Controls.Add(Me.lbl_StreetName)
        Me.Panel_ServiceRecord.Controls.Add(Me.lbl_Prefix)
        Me.Panel_ServiceRecord.Controls.Add(Me.lbl_CountyName)
        Me.Panel_ServiceRecord.Controls.Add(Me.lbl_CityName)
        Me.Panel_ServiceRecord.Controls.Add(Me.lbl_TownshipName)
        Me.Panel_ServiceRecord.Controls.Add(Me.lbl_LOA)
        Me.Panel_ServiceRecord.Controls.Add(Me.txt_RetireDt)
        Me.Panel_ServiceRecord.Controls.Add(Me.lbl_SiteID)
        Me.Panel_ServiceRecord.Controls.Add(Me.txt_StreetNo)
        Me.Panel_ServiceRecord.Controls.Add(Me.lbl_StrNo)
        Me.Panel_ServiceRecord.Location = New System.Drawing.Point(3, 20)
        Me.Panel_ServiceRecord.Name = "Panel_ServiceRecord"
        Me.Panel_ServiceRecord.Size = New System.Drawing.Size(494, 521)
        Me.Panel_ServiceRecord.TabIndex = 0
        Me.Panel_ServiceRecord.Visible = False
        '
        'ddl_MAIN_TYPE
        '
        Me.ddl_MAIN_TYPE.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ddl_MAIN_TYPE.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ddl_MAIN_TYPE.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddl_MAIN_TYPE.FormattingEnabled = True
        Me.ddl_MAIN_TYPE.Location = New System.Drawing.Point(375, 364)
        Me.ddl_MAIN_TYPE.Name = "ddl_MAIN_TYPE"
        Me.ddl_MAIN_TYPE.Size = New System.Drawing.Size(113, 21)
        Me.ddl_MAIN_TYPE.Sorted = True
        Me.ddl_MAIN_TYPE.TabIndex = 34
        '
        'ddl_MAIN_SIZE
        '
        Me.ddl_MAIN_SIZE.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ddl_MAIN_SIZE.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ddl_MAIN_SIZE.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddl_MAIN_SIZE.FormattingEnabled = True
        Me.ddl_MAIN_SIZE.Location = New System.Drawing.Point(127, 364)
        Me.ddl_MAIN_SIZE.Name = "ddl_MAIN_SIZE"
        Me.ddl_MAIN_SIZE.Size = New System.Drawing.Size(110, 21)
        Me.ddl_MAIN_SIZE.Sorted = True
        Me.ddl_MAIN_SIZE.TabIndex = 33
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(273, 369)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(100, 13)
        Me.Label11.TabIndex = 463
        Me.Label11.Text = "Main Material:"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(53, 364)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(77, 13)
        Me.Label14.TabIndex = 462
        Me.Label14.Text = "Main Size :"
        '
        'txt_Comments
        '
        Me.txt_Comments.Location = New System.Drawing.Point(85, 447)
        Me.txt_Comments.Name = "txt_Comments"
        Me.txt_Comments.Size = New System.Drawing.Size(404, 20)
        Me.txt_Comments.TabIndex = 39
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(2, 452)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(87, 13)
        Me.Label10.TabIndex = 459
        Me.Label10.Text = "Comments :"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(183, 60)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 13)
        Me.Label3.TabIndex = 457
        Me.Label3.Text = "*SUITE:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(93, 60)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(50, 13)
        Me.Label2.TabIndex = 456
        Me.Label2.Text = "*BLDG:"
        '
        'txt_SUITE
        '
        Me.txt_SUITE.Location = New System.Drawing.Point(186, 76)
        Me.txt_SUITE.Name = "txt_SUITE"
        Me.txt_SUITE.Size = New System.Drawing.Size(88, 20)
        Me.txt_SUITE.TabIndex = 10
        '
        'txt_BLVD
        '
        Me.txt_BLVD.Location = New System.Drawing.Point(96, 76)
        Me.txt_BLVD.Name = "txt_BLVD"
        Me.txt_BLVD.Size = New System.Drawing.Size(88, 20)
        Me.txt_BLVD.TabIndex = 9
        '
        'txt_APT
        '
        Me.txt_APT.Location = New System.Drawing.Point(6, 76)
        Me.txt_APT.Name = "txt_APT"
        Me.txt_APT.Size = New System.Drawing.Size(88, 20)
        Me.txt_APT.TabIndex = 8
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(273, 60)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 13)
        Me.Label1.TabIndex = 455
        Me.Label1.Text = "*LOT:"
        '
        'txt_LOT
        '
        Me.txt_LOT.Location = New System.Drawing.Point(276, 76)
        Me.txt_LOT.Name = "txt_LOT"
        Me.txt_LOT.Size = New System.Drawing.Size(88, 20)
        Me.txt_LOT.TabIndex = 11
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(8, 60)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(40, 13)
        Me.Label4.TabIndex = 454
        Me.Label4.Text = "*APT:"
        '
        'Panel_ServiceRecord2
        '
        Me.Panel_ServiceRecord2.BackColor = System.Drawing.Color.Aquamarine
        Me.Panel_ServiceRecord2.Controls.Add(Me.ddl_MAIN_TYPE2)
        Me.Panel_ServiceRecord2.Controls.Add(Me.ddl_MAIN_SIZE2)
        Me.Panel_ServiceRecord2.Controls.Add(Me.Label12)
        Me.Panel_ServiceRecord2.Controls.Add(Me.Label13)
        Me.Panel_ServiceRecord2.Controls.Add(Me.Label6)
        Me.Panel_ServiceRecord2.Controls.Add(Me.Label7)
        Me.Panel_ServiceRecord2.Controls.Add(Me.txt_SUITE2)
        Me.Panel_ServiceRecord2.Controls.Add(Me.txt_BLVD2)
        Me.Panel_ServiceRecord2.Controls.Add(Me.txt_APT2)
        Me.Panel_ServiceRecord2.Controls.Add(Me.Label8)
        Me.Panel_ServiceRecord2.Controls.Add(Me.txt_LOT2)
        Me.Panel_ServiceRecord2.Controls.Add(Me.Label9)
        Me.Panel_ServiceRecord2.Controls.Add(Me.ddl_ServiceSketch2)
        Me.Panel_ServiceRecord2.Controls.Add(Me.ddl_STUB2)
        Me.Panel_ServiceRecord2.Controls.Add(Me.lbl_stub2)
        Me.Panel_ServiceRecord2.Controls.Add(Me.ddl_EFV2)
        Me.Panel_ServiceRecord2.Controls.Add(Me.lbl_EFV2)
        Me.Panel_ServiceRecord2.Controls.Add(Me.txt_MaterialLength2)
        Me.Panel_ServiceRecord2.Controls.Add(Me.lbl_MaterialLength2)
        Me.Panel_ServiceRecord2.Controls.Add(Me.ddl_MaterialSize2)
        Me.Panel_ServiceRecord2.Controls.Add(Me.lbl_MaterialSize2)
        Me.Panel_ServiceRecord2.Controls.Add(Me.ddl_LOA2)
        Me.Panel_ServiceRecord2.Controls.Add(Me.txt_ContentType2)
        Me.Panel_ServiceRecord2.Controls.Add(Me.lbl_ContentType2)
        Me.Panel_ServiceRecord2.Controls.Add(Me.lbl_ServiceSketch2)
        Me.Panel_ServiceRecord2.Controls.Add(Me.txt_Development2)
        Me.Panel_ServiceRecord2.Controls.Add(Me.lbl_development2)
        Me.Panel_ServiceRecord2.Controls.Add(Me.txt_OperatingArea2)
        Me.Panel_ServiceRecord2.Controls.Add(Me.lbl_OperatingArea2)
        Me.Panel_ServiceRecord2.Controls.Add(Me.txt_zipcode2)
        Me.Panel_ServiceRecord2.Controls.Add(Me.lbl_zipcode2)
        Me.Panel_ServiceRecord2.Controls.Add(Me.txt_Comments2)
        Me.Panel_ServiceRecord2.Controls.Add(Me.lbl_Comment2)
        Me.Panel_ServiceRecord2.Controls.Add(Me.txt_LOCdescription2)
        Me.Panel_ServiceRecord2.Controls.Add(Me.lbl_LOCdescription2)
        Me.Panel_ServiceRecord2.Controls.Add(Me.txt_TaxDistrict2)
        Me.Panel_ServiceRecord2.Controls.Add(Me.lbl_TaxDistrict2)
        Me.Panel_ServiceRecord2.Controls.Add(Me.txt_GISID2)
        Me.Panel_ServiceRecord2.Controls.Add(Me.lbl_GISID2)
        Me.Panel_ServiceRecord2.Controls.Add(Me.txt_RuralRoute2)
        Me.Panel_ServiceRecord2.Controls.Add(Me.lbl_RuralRoute2)
        Me.Panel_ServiceRecord2.Controls.Add(Me.txt_Remarks2)
        Me.Panel_ServiceRecord2.Controls.Add(Me.lbl_Remark2)
        Me.Panel_ServiceRecord2.Controls.Add(Me.ddl_StreetName2)
        Me.Panel_ServiceRecord2.Controls.Add(Me.txt_PremiseNo2)
        Me.Panel_ServiceRecord2.Controls.Add(Me.lbl_PremiseNo2)
        Me.Panel_ServiceRecord2.Controls.Add(Me.ddl_Status2)
        Me.Panel_ServiceRecord2.Controls.Add(Me.ddl_TypeService2)
        Me.Panel_ServiceRecord2.Controls.Add(Me.ddl_RiserType2)
        Me.Panel_ServiceRecord2.Controls.Add(Me.ddl_MaterialType2)
        Me.Panel_ServiceRecord2.Controls.Add(Me.ddl_TownshipName2)
        Me.Panel_ServiceRecord2.Controls.Add(Me.ddl_CountyName2)
        Me.Panel_ServiceRecord2.Controls.Add(Me.ddl_CityName2)
        Me.Panel_ServiceRecord2.Controls.Add(Me.ddl_Type2)
        Me.Panel_ServiceRecord2.Controls.Add(Me.ddl_suffix2)
        Me.Panel_ServiceRecord2.Controls.Add(Me.ddl_Prefix2)
        Me.Panel_ServiceRecord2.Controls.Add(Me.ddl_SubDiv2)
        Me.Panel_ServiceRecord2.Controls.Add(Me.ddl_Sub1_2)
        Me.Panel_ServiceRecord2.Controls.Add(Me.lbl_Type2)
        Me.Panel_ServiceRecord2.Controls.Add(Me.lbl_Sub2)
        Me.Panel_ServiceRecord2.Controls.Add(Me.txt_RegulatorDt2)
        Me.Panel_ServiceRecord2.Controls.Add(Me.lbl_RetireDt2)
        Me.Panel_ServiceRecord2.Controls.Add(Me.txt_SercviceDt2)
        Me.Panel_ServiceRecord2.Controls.Add(Me.lbl_SercviceDt2)
        Me.Panel_ServiceRecord2.Controls.Add(Me.lbl_RegulatorDt2)
        Me.Panel_ServiceRecord2.Controls.Add(Me.lbl_MaterialType2)
        Me.Panel_ServiceRecord2.Controls.Add(Me.lbl_Status2)
        Me.Panel_ServiceRecord2.Controls.Add(Me.lbl_TypeService2)
        Me.Panel_ServiceRecord2.Controls.Add(Me.txt_GridCode2)
        Me.Panel_ServiceRecord2.Controls.Add(Me.txt_LinenNo2)
        Me.Panel_ServiceRecord2.Controls.Add(Me.lbl_GridCode2)
        Me.Panel_ServiceRecord2.Controls.Add(Me.lbl_Subdiv2)
        Me.Panel_ServiceRecord2.Controls.Add(Me.lbl_LinenNo2)
        Me.Panel_ServiceRecord2.Controls.Add(Me.lbl_RiserType2)
        Me.Panel_ServiceRecord2.Controls.Add(Me.txt_SiteID2)
        Me.Panel_ServiceRecord2.Controls.Add(Me.lbl_Suffix2)
        Me.Panel_ServiceRecord2.Controls.Add(Me.lbl_StreetName2)
        Me.Panel_ServiceRecord2.Controls.Add(Me.lbl_Prefix2)
        Me.Panel_ServiceRecord2.Controls.Add(Me.lbl_County2)
        Me.Panel_ServiceRecord2.Controls.Add(Me.lbl_City2)
        Me.Panel_ServiceRecord2.Controls.Add(Me.lbl_Township2)
        Me.Panel_ServiceRecord2.Controls.Add(Me.lbl_LOA2)
        Me.Panel_ServiceRecord2.Controls.Add(Me.txt_RetireDt2)
        Me.Panel_ServiceRecord2.Controls.Add(Me.lbl_SiteID2)
        Me.Panel_ServiceRecord2.Controls.Add(Me.txt_StreetNo2)
        Me.Panel_ServiceRecord2.Controls.Add(Me.lbl_StrNo2)
        Me.Panel_ServiceRecord2.Location = New System.Drawing.Point(5, 15)
        Me.Panel_ServiceRecord2.Name = "Panel_ServiceRecord2"
        Me.Panel_ServiceRecord2.Size = New System.Drawing.Size(500, 538)
        Me.Panel_ServiceRecord2.TabIndex = 442
        Me.Panel_ServiceRecord2.Visible = False
        '
        'ddl_MAIN_TYPE2
        '
        Me.ddl_MAIN_TYPE2.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ddl_MAIN_TYPE2.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ddl_MAIN_TYPE2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddl_MAIN_TYPE2.FormattingEnabled = True
        Me.ddl_MAIN_TYPE2.Location = New System.Drawing.Point(372, 428)
        Me.ddl_MAIN_TYPE2.Name = "ddl_MAIN_TYPE2"
        Me.ddl_MAIN_TYPE2.Size = New System.Drawing.Size(113, 21)
        Me.ddl_MAIN_TYPE2.Sorted = True
        Me.ddl_MAIN_TYPE2.TabIndex = 38
        '
        'ddl_MAIN_SIZE2
        '
        Me.ddl_MAIN_SIZE2.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ddl_MAIN_SIZE2.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ddl_MAIN_SIZE2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddl_MAIN_SIZE2.FormattingEnabled = True
        Me.ddl_MAIN_SIZE2.Location = New System.Drawing.Point(127, 428)
        Me.ddl_MAIN_SIZE2.Name = "ddl_MAIN_SIZE2"
        Me.ddl_MAIN_SIZE2.Size = New System.Drawing.Size(110, 21)
        Me.ddl_MAIN_SIZE2.Sorted = True
        Me.ddl_MAIN_SIZE2.TabIndex = 37
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(272, 433)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(100, 13)
        Me.Label12.TabIndex = 469
        Me.Label12.Text = "Main Material:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(50, 428)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(77, 13)
        Me.Label13.TabIndex = 468
        Me.Label13.Text = "Main Size :"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(184, 61)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(53, 13)
        Me.Label6.TabIndex = 465
        Me.Label6.Text = "*SUITE:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(94, 61)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(50, 13)
        Me.Label7.TabIndex = 464
        Me.Label7.Text = "*BLDG:"
        '
        'txt_SUITE2
        '
        Me.txt_SUITE2.Location = New System.Drawing.Point(187, 77)
        Me.txt_SUITE2.Name = "txt_SUITE2"
        Me.txt_SUITE2.Size = New System.Drawing.Size(88, 20)
        Me.txt_SUITE2.TabIndex = 10
        '
        'txt_BLVD2
        '
        Me.txt_BLVD2.Location = New System.Drawing.Point(97, 77)
        Me.txt_BLVD2.Name = "txt_BLVD2"
        Me.txt_BLVD2.Size = New System.Drawing.Size(88, 20)
        Me.txt_BLVD2.TabIndex = 9
        '
        'txt_APT2
        '
        Me.txt_APT2.Location = New System.Drawing.Point(7, 77)
        Me.txt_APT2.Name = "txt_APT2"
        Me.txt_APT2.Size = New System.Drawing.Size(88, 20)
        Me.txt_APT2.TabIndex = 8
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(274, 61)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(41, 13)
        Me.Label8.TabIndex = 463
        Me.Label8.Text = "*LOT:"
        '
        'txt_LOT2
        '
        Me.txt_LOT2.Location = New System.Drawing.Point(277, 77)
        Me.txt_LOT2.Name = "txt_LOT2"
        Me.txt_LOT2.Size = New System.Drawing.Size(88, 20)
        Me.txt_LOT2.TabIndex = 11
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(9, 61)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(40, 13)
        Me.Label9.TabIndex = 462
        Me.Label9.Text = "*APT:"
        '
        'ddl_ServiceSketch2
        '
        Me.ddl_ServiceSketch2.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ddl_ServiceSketch2.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ddl_ServiceSketch2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddl_ServiceSketch2.FormattingEnabled = True
        Me.ddl_ServiceSketch2.Location = New System.Drawing.Point(127, 302)
        Me.ddl_ServiceSketch2.Name = "ddl_ServiceSketch2"
        Me.ddl_ServiceSketch2.Size = New System.Drawing.Size(111, 21)
        Me.ddl_ServiceSketch2.Sorted = True
        Me.ddl_ServiceSketch2.TabIndex = 27
        '
        'ddl_STUB2
        '
        Me.ddl_STUB2.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ddl_STUB2.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ddl_STUB2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddl_STUB2.FormattingEnabled = True
        Me.ddl_STUB2.Location = New System.Drawing.Point(373, 327)
        Me.ddl_STUB2.Name = "ddl_STUB2"
        Me.ddl_STUB2.Size = New System.Drawing.Size(113, 21)
        Me.ddl_STUB2.Sorted = True
        Me.ddl_STUB2.TabIndex = 30
        '
        'lbl_stub2
        '
        Me.lbl_stub2.AutoSize = True
        Me.lbl_stub2.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_stub2.Location = New System.Drawing.Point(323, 331)
        Me.lbl_stub2.Name = "lbl_stub2"
        Me.lbl_stub2.Size = New System.Drawing.Size(49, 13)
        Me.lbl_stub2.TabIndex = 440
        Me.lbl_stub2.Text = "*STUB:"
        '
        'ddl_EFV2
        '
        Me.ddl_EFV2.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ddl_EFV2.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ddl_EFV2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddl_EFV2.FormattingEnabled = True
        Me.ddl_EFV2.Location = New System.Drawing.Point(127, 327)
        Me.ddl_EFV2.Name = "ddl_EFV2"
        Me.ddl_EFV2.Size = New System.Drawing.Size(111, 21)
        Me.ddl_EFV2.Sorted = True
        Me.ddl_EFV2.TabIndex = 29
        '
        'lbl_EFV2
        '
        Me.lbl_EFV2.AutoSize = True
        Me.lbl_EFV2.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_EFV2.Location = New System.Drawing.Point(93, 331)
        Me.lbl_EFV2.Name = "lbl_EFV2"
        Me.lbl_EFV2.Size = New System.Drawing.Size(34, 13)
        Me.lbl_EFV2.TabIndex = 438
        Me.lbl_EFV2.Text = "EFV:"
        '
        'txt_MaterialLength2
        '
        Me.txt_MaterialLength2.Location = New System.Drawing.Point(373, 379)
        Me.txt_MaterialLength2.Name = "txt_MaterialLength2"
        Me.txt_MaterialLength2.Size = New System.Drawing.Size(113, 20)
        Me.txt_MaterialLength2.TabIndex = 34
        '
        'lbl_MaterialLength2
        '
        Me.lbl_MaterialLength2.AutoSize = True
        Me.lbl_MaterialLength2.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_MaterialLength2.Location = New System.Drawing.Point(257, 383)
        Me.lbl_MaterialLength2.Name = "lbl_MaterialLength2"
        Me.lbl_MaterialLength2.Size = New System.Drawing.Size(115, 13)
        Me.lbl_MaterialLength2.TabIndex = 435
        Me.lbl_MaterialLength2.Text = "Material Length:"
        '
        'ddl_MaterialSize2
        '
        Me.ddl_MaterialSize2.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ddl_MaterialSize2.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ddl_MaterialSize2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddl_MaterialSize2.FormattingEnabled = True
        Me.ddl_MaterialSize2.Location = New System.Drawing.Point(127, 379)
        Me.ddl_MaterialSize2.Name = "ddl_MaterialSize2"
        Me.ddl_MaterialSize2.Size = New System.Drawing.Size(111, 21)
        Me.ddl_MaterialSize2.Sorted = True
        Me.ddl_MaterialSize2.TabIndex = 33
        '
        'lbl_MaterialSize2
        '
        Me.lbl_MaterialSize2.AutoSize = True
        Me.lbl_MaterialSize2.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_MaterialSize2.Location = New System.Drawing.Point(26, 383)
        Me.lbl_MaterialSize2.Name = "lbl_MaterialSize2"
        Me.lbl_MaterialSize2.Size = New System.Drawing.Size(101, 13)
        Me.lbl_MaterialSize2.TabIndex = 433
        Me.lbl_MaterialSize2.Text = "*Material Size:"
        '
        'ddl_LOA2
        '
        Me.ddl_LOA2.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ddl_LOA2.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ddl_LOA2.FormattingEnabled = True
        Me.ddl_LOA2.Location = New System.Drawing.Point(127, 152)
        Me.ddl_LOA2.Name = "ddl_LOA2"
        Me.ddl_LOA2.Size = New System.Drawing.Size(111, 21)
        Me.ddl_LOA2.Sorted = True
        Me.ddl_LOA2.TabIndex = 17
        '
        'txt_ContentType2
        '
        Me.txt_ContentType2.Location = New System.Drawing.Point(373, 302)
        Me.txt_ContentType2.Name = "txt_ContentType2"
        Me.txt_ContentType2.Size = New System.Drawing.Size(113, 20)
        Me.txt_ContentType2.TabIndex = 28
        '
        'lbl_ContentType2
        '
        Me.lbl_ContentType2.AutoSize = True
        Me.lbl_ContentType2.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_ContentType2.Location = New System.Drawing.Point(270, 306)
        Me.lbl_ContentType2.Name = "lbl_ContentType2"
        Me.lbl_ContentType2.Size = New System.Drawing.Size(102, 13)
        Me.lbl_ContentType2.TabIndex = 420
        Me.lbl_ContentType2.Text = "Content Type:"
        '
        'lbl_ServiceSketch2
        '
        Me.lbl_ServiceSketch2.AutoSize = True
        Me.lbl_ServiceSketch2.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_ServiceSketch2.Location = New System.Drawing.Point(14, 306)
        Me.lbl_ServiceSketch2.Name = "lbl_ServiceSketch2"
        Me.lbl_ServiceSketch2.Size = New System.Drawing.Size(113, 13)
        Me.lbl_ServiceSketch2.TabIndex = 418
        Me.lbl_ServiceSketch2.Text = "*Service Sketch:"
        '
        'txt_Development2
        '
        Me.txt_Development2.Location = New System.Drawing.Point(373, 227)
        Me.txt_Development2.Name = "txt_Development2"
        Me.txt_Development2.Size = New System.Drawing.Size(113, 20)
        Me.txt_Development2.TabIndex = 24
        '
        'lbl_development2
        '
        Me.lbl_development2.AutoSize = True
        Me.lbl_development2.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_development2.Location = New System.Drawing.Point(272, 231)
        Me.lbl_development2.Name = "lbl_development2"
        Me.lbl_development2.Size = New System.Drawing.Size(100, 13)
        Me.lbl_development2.TabIndex = 416
        Me.lbl_development2.Text = "Development:"
        '
        'txt_OperatingArea2
        '
        Me.txt_OperatingArea2.Location = New System.Drawing.Point(127, 252)
        Me.txt_OperatingArea2.Name = "txt_OperatingArea2"
        Me.txt_OperatingArea2.Size = New System.Drawing.Size(111, 20)
        Me.txt_OperatingArea2.TabIndex = 25
        '
        'lbl_OperatingArea2
        '
        Me.lbl_OperatingArea2.AutoSize = True
        Me.lbl_OperatingArea2.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_OperatingArea2.Location = New System.Drawing.Point(13, 256)
        Me.lbl_OperatingArea2.Name = "lbl_OperatingArea2"
        Me.lbl_OperatingArea2.Size = New System.Drawing.Size(114, 13)
        Me.lbl_OperatingArea2.TabIndex = 414
        Me.lbl_OperatingArea2.Text = "*Operating Area:"
        '
        'txt_zipcode2
        '
        Me.txt_zipcode2.Location = New System.Drawing.Point(127, 202)
        Me.txt_zipcode2.Name = "txt_zipcode2"
        Me.txt_zipcode2.Size = New System.Drawing.Size(111, 20)
        Me.txt_zipcode2.TabIndex = 21
        '
        'lbl_zipcode2
        '
        Me.lbl_zipcode2.AutoSize = True
        Me.lbl_zipcode2.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_zipcode2.Location = New System.Drawing.Point(51, 206)
        Me.lbl_zipcode2.Name = "lbl_zipcode2"
        Me.lbl_zipcode2.Size = New System.Drawing.Size(76, 13)
        Me.lbl_zipcode2.TabIndex = 412
        Me.lbl_zipcode2.Text = "*ZIP CODE:"
        '
        'txt_Comments2
        '
        Me.txt_Comments2.Location = New System.Drawing.Point(127, 277)
        Me.txt_Comments2.Name = "txt_Comments2"
        Me.txt_Comments2.Size = New System.Drawing.Size(359, 20)
        Me.txt_Comments2.TabIndex = 26
        '
        'lbl_Comment2
        '
        Me.lbl_Comment2.AutoSize = True
        Me.lbl_Comment2.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Comment2.Location = New System.Drawing.Point(40, 281)
        Me.lbl_Comment2.Name = "lbl_Comment2"
        Me.lbl_Comment2.Size = New System.Drawing.Size(87, 13)
        Me.lbl_Comment2.TabIndex = 408
        Me.lbl_Comment2.Text = "Comments :"
        '
        'txt_LOCdescription2
        '
        Me.txt_LOCdescription2.Location = New System.Drawing.Point(373, 152)
        Me.txt_LOCdescription2.Name = "txt_LOCdescription2"
        Me.txt_LOCdescription2.Size = New System.Drawing.Size(113, 20)
        Me.txt_LOCdescription2.TabIndex = 18
        '
        'lbl_LOCdescription2
        '
        Me.lbl_LOCdescription2.AutoSize = True
        Me.lbl_LOCdescription2.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_LOCdescription2.Location = New System.Drawing.Point(254, 156)
        Me.lbl_LOCdescription2.Name = "lbl_LOCdescription2"
        Me.lbl_LOCdescription2.Size = New System.Drawing.Size(118, 13)
        Me.lbl_LOCdescription2.TabIndex = 406
        Me.lbl_LOCdescription2.Text = "LOC Description:"
        '
        'txt_TaxDistrict2
        '
        Me.txt_TaxDistrict2.Location = New System.Drawing.Point(373, 202)
        Me.txt_TaxDistrict2.Name = "txt_TaxDistrict2"
        Me.txt_TaxDistrict2.Size = New System.Drawing.Size(113, 20)
        Me.txt_TaxDistrict2.TabIndex = 22
        '
        'lbl_TaxDistrict2
        '
        Me.lbl_TaxDistrict2.AutoSize = True
        Me.lbl_TaxDistrict2.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_TaxDistrict2.Location = New System.Drawing.Point(279, 206)
        Me.lbl_TaxDistrict2.Name = "lbl_TaxDistrict2"
        Me.lbl_TaxDistrict2.Size = New System.Drawing.Size(93, 13)
        Me.lbl_TaxDistrict2.TabIndex = 404
        Me.lbl_TaxDistrict2.Text = "*Tax District:"
        '
        'txt_GISID2
        '
        Me.txt_GISID2.Location = New System.Drawing.Point(127, 227)
        Me.txt_GISID2.Name = "txt_GISID2"
        Me.txt_GISID2.Size = New System.Drawing.Size(111, 20)
        Me.txt_GISID2.TabIndex = 23
        '
        'lbl_GISID2
        '
        Me.lbl_GISID2.AutoSize = True
        Me.lbl_GISID2.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_GISID2.Location = New System.Drawing.Point(77, 231)
        Me.lbl_GISID2.Name = "lbl_GISID2"
        Me.lbl_GISID2.Size = New System.Drawing.Size(50, 13)
        Me.lbl_GISID2.TabIndex = 404
        Me.lbl_GISID2.Text = "GIS ID:"
        '
        'txt_RuralRoute2
        '
        Me.txt_RuralRoute2.Location = New System.Drawing.Point(373, 177)
        Me.txt_RuralRoute2.Name = "txt_RuralRoute2"
        Me.txt_RuralRoute2.Size = New System.Drawing.Size(113, 20)
        Me.txt_RuralRoute2.TabIndex = 20
        '
        'lbl_RuralRoute2
        '
        Me.lbl_RuralRoute2.AutoSize = True
        Me.lbl_RuralRoute2.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_RuralRoute2.Location = New System.Drawing.Point(278, 181)
        Me.lbl_RuralRoute2.Name = "lbl_RuralRoute2"
        Me.lbl_RuralRoute2.Size = New System.Drawing.Size(94, 13)
        Me.lbl_RuralRoute2.TabIndex = 402
        Me.lbl_RuralRoute2.Text = "*Rural Route:"
        '
        'txt_Remarks2
        '
        Me.txt_Remarks2.Location = New System.Drawing.Point(81, 504)
        Me.txt_Remarks2.Name = "txt_Remarks2"
        Me.txt_Remarks2.Size = New System.Drawing.Size(405, 20)
        Me.txt_Remarks2.TabIndex = 43
        '
        'lbl_Remark2
        '
        Me.lbl_Remark2.AutoSize = True
        Me.lbl_Remark2.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Remark2.Location = New System.Drawing.Point(6, 508)
        Me.lbl_Remark2.Name = "lbl_Remark2"
        Me.lbl_Remark2.Size = New System.Drawing.Size(71, 13)
        Me.lbl_Remark2.TabIndex = 395
        Me.lbl_Remark2.Text = "Remarks :"
        '
        'ddl_StreetName2
        '
        Me.ddl_StreetName2.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ddl_StreetName2.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ddl_StreetName2.FormattingEnabled = True
        Me.ddl_StreetName2.Location = New System.Drawing.Point(172, 37)
        Me.ddl_StreetName2.Name = "ddl_StreetName2"
        Me.ddl_StreetName2.Size = New System.Drawing.Size(192, 21)
        Me.ddl_StreetName2.Sorted = True
        Me.ddl_StreetName2.TabIndex = 5
        '
        'txt_PremiseNo2
        '
        Me.txt_PremiseNo2.Enabled = False
        Me.txt_PremiseNo2.Location = New System.Drawing.Point(373, 127)
        Me.txt_PremiseNo2.Name = "txt_PremiseNo2"
        Me.txt_PremiseNo2.Size = New System.Drawing.Size(113, 20)
        Me.txt_PremiseNo2.TabIndex = 16
        '
        'lbl_PremiseNo2
        '
        Me.lbl_PremiseNo2.AutoSize = True
        Me.lbl_PremiseNo2.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_PremiseNo2.Location = New System.Drawing.Point(285, 131)
        Me.lbl_PremiseNo2.Name = "lbl_PremiseNo2"
        Me.lbl_PremiseNo2.Size = New System.Drawing.Size(87, 13)
        Me.lbl_PremiseNo2.TabIndex = 393
        Me.lbl_PremiseNo2.Text = "*ASSETNUM:"
        '
        'ddl_Status2
        '
        Me.ddl_Status2.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ddl_Status2.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ddl_Status2.FormattingEnabled = True
        Me.ddl_Status2.Location = New System.Drawing.Point(373, 453)
        Me.ddl_Status2.Name = "ddl_Status2"
        Me.ddl_Status2.Size = New System.Drawing.Size(113, 21)
        Me.ddl_Status2.Sorted = True
        Me.ddl_Status2.TabIndex = 40
        '
        'ddl_TypeService2
        '
        Me.ddl_TypeService2.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ddl_TypeService2.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ddl_TypeService2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddl_TypeService2.FormattingEnabled = True
        Me.ddl_TypeService2.Location = New System.Drawing.Point(373, 404)
        Me.ddl_TypeService2.Name = "ddl_TypeService2"
        Me.ddl_TypeService2.Size = New System.Drawing.Size(113, 21)
        Me.ddl_TypeService2.Sorted = True
        Me.ddl_TypeService2.TabIndex = 36
        '
        'ddl_RiserType2
        '
        Me.ddl_RiserType2.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ddl_RiserType2.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ddl_RiserType2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddl_RiserType2.FormattingEnabled = True
        Me.ddl_RiserType2.Location = New System.Drawing.Point(127, 353)
        Me.ddl_RiserType2.Name = "ddl_RiserType2"
        Me.ddl_RiserType2.Size = New System.Drawing.Size(111, 21)
        Me.ddl_RiserType2.Sorted = True
        Me.ddl_RiserType2.TabIndex = 31
        '
        'ddl_MaterialType2
        '
        Me.ddl_MaterialType2.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ddl_MaterialType2.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ddl_MaterialType2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ddl_MaterialType2.FormattingEnabled = True
        Me.ddl_MaterialType2.Location = New System.Drawing.Point(373, 353)
        Me.ddl_MaterialType2.Name = "ddl_MaterialType2"
        Me.ddl_MaterialType2.Size = New System.Drawing.Size(113, 21)
        Me.ddl_MaterialType2.Sorted = True
        Me.ddl_MaterialType2.TabIndex = 32
        '
        'ddl_TownshipName2
        '
        Me.ddl_TownshipName2.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ddl_TownshipName2.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ddl_TownshipName2.FormattingEnabled = True
        Me.ddl_TownshipName2.Location = New System.Drawing.Point(373, 101)
        Me.ddl_TownshipName2.Name = "ddl_TownshipName2"
        Me.ddl_TownshipName2.Size = New System.Drawing.Size(113, 21)
        Me.ddl_TownshipName2.Sorted = True
        Me.ddl_TownshipName2.TabIndex = 14
        '
        'ddl_CountyName2
        '
        Me.ddl_CountyName2.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ddl_CountyName2.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ddl_CountyName2.FormattingEnabled = True
        Me.ddl_CountyName2.Location = New System.Drawing.Point(127, 101)
        Me.ddl_CountyName2.Name = "ddl_CountyName2"
        Me.ddl_CountyName2.Size = New System.Drawing.Size(111, 21)
        Me.ddl_CountyName2.Sorted = True
        Me.ddl_CountyName2.TabIndex = 13
        '
        'ddl_CityName2
        '
        Me.ddl_CityName2.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ddl_CityName2.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ddl_CityName2.FormattingEnabled = True
        Me.ddl_CityName2.Location = New System.Drawing.Point(373, 76)
        Me.ddl_CityName2.Name = "ddl_CityName2"
        Me.ddl_CityName2.Size = New System.Drawing.Size(113, 21)
        Me.ddl_CityName2.Sorted = True
        Me.ddl_CityName2.TabIndex = 12
        '
        'ddl_Type2
        '
        Me.ddl_Type2.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ddl_Type2.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ddl_Type2.FormattingEnabled = True
        Me.ddl_Type2.Location = New System.Drawing.Point(431, 37)
        Me.ddl_Type2.Name = "ddl_Type2"
        Me.ddl_Type2.Size = New System.Drawing.Size(55, 21)
        Me.ddl_Type2.Sorted = True
        Me.ddl_Type2.TabIndex = 7
        '
        'ddl_suffix2
        '
        Me.ddl_suffix2.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ddl_suffix2.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ddl_suffix2.FormattingEnabled = True
        Me.ddl_suffix2.Location = New System.Drawing.Point(375, 37)
        Me.ddl_suffix2.Name = "ddl_suffix2"
        Me.ddl_suffix2.Size = New System.Drawing.Size(49, 21)
        Me.ddl_suffix2.Sorted = True
        Me.ddl_suffix2.TabIndex = 6
        '
        'ddl_Prefix2
        '
        Me.ddl_Prefix2.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ddl_Prefix2.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ddl_Prefix2.FormattingEnabled = True
        Me.ddl_Prefix2.Location = New System.Drawing.Point(112, 37)
        Me.ddl_Prefix2.Name = "ddl_Prefix2"
        Me.ddl_Prefix2.Size = New System.Drawing.Size(51, 21)
        Me.ddl_Prefix2.Sorted = True
        Me.ddl_Prefix2.TabIndex = 4
        '
        'ddl_SubDiv2
        '
        Me.ddl_SubDiv2.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ddl_SubDiv2.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ddl_SubDiv2.FormattingEnabled = True
        Me.ddl_SubDiv2.Location = New System.Drawing.Point(127, 127)
        Me.ddl_SubDiv2.Name = "ddl_SubDiv2"
        Me.ddl_SubDiv2.Size = New System.Drawing.Size(111, 21)
        Me.ddl_SubDiv2.Sorted = True
        Me.ddl_SubDiv2.TabIndex = 15
        '
        'ddl_Sub1_2
        '
        Me.ddl_Sub1_2.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.ddl_Sub1_2.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.ddl_Sub1_2.BackColor = System.Drawing.SystemColors.Window
        Me.ddl_Sub1_2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.ddl_Sub1_2.FormattingEnabled = True
        Me.ddl_Sub1_2.Location = New System.Drawing.Point(61, 37)
        Me.ddl_Sub1_2.Name = "ddl_Sub1_2"
        Me.ddl_Sub1_2.Size = New System.Drawing.Size(45, 21)
        Me.ddl_Sub1_2.Sorted = True
        Me.ddl_Sub1_2.TabIndex = 3
        '
        'lbl_Type2
        '
        Me.lbl_Type2.AutoSize = True
        Me.lbl_Type2.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Type2.Location = New System.Drawing.Point(433, 23)
        Me.lbl_Type2.Name = "lbl_Type2"
        Me.lbl_Type2.Size = New System.Drawing.Size(47, 13)
        Me.lbl_Type2.TabIndex = 377
        Me.lbl_Type2.Text = "*Type:"
        '
        'lbl_Sub2
        '
        Me.lbl_Sub2.AutoSize = True
        Me.lbl_Sub2.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Sub2.Location = New System.Drawing.Point(61, 23)
        Me.lbl_Sub2.Name = "lbl_Sub2"
        Me.lbl_Sub2.Size = New System.Drawing.Size(36, 13)
        Me.lbl_Sub2.TabIndex = 375
        Me.lbl_Sub2.Text = "*Sub"
        '
        'txt_RegulatorDt2
        '
        Me.txt_RegulatorDt2.Location = New System.Drawing.Point(162, 479)
        Me.txt_RegulatorDt2.Name = "txt_RegulatorDt2"
        Me.txt_RegulatorDt2.Size = New System.Drawing.Size(95, 20)
        Me.txt_RegulatorDt2.TabIndex = 41
        '
        'lbl_RetireDt2
        '
        Me.lbl_RetireDt2.AutoSize = True
        Me.lbl_RetireDt2.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_RetireDt2.Location = New System.Drawing.Point(272, 483)
        Me.lbl_RetireDt2.Name = "lbl_RetireDt2"
        Me.lbl_RetireDt2.Size = New System.Drawing.Size(100, 13)
        Me.lbl_RetireDt2.TabIndex = 359
        Me.lbl_RetireDt2.Text = "Retired Date :"
        '
        'txt_SercviceDt2
        '
        Me.txt_SercviceDt2.Location = New System.Drawing.Point(161, 453)
        Me.txt_SercviceDt2.Name = "txt_SercviceDt2"
        Me.txt_SercviceDt2.Size = New System.Drawing.Size(95, 20)
        Me.txt_SercviceDt2.TabIndex = 39
        '
        'lbl_SercviceDt2
        '
        Me.lbl_SercviceDt2.AutoSize = True
        Me.lbl_SercviceDt2.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_SercviceDt2.Location = New System.Drawing.Point(20, 457)
        Me.lbl_SercviceDt2.Name = "lbl_SercviceDt2"
        Me.lbl_SercviceDt2.Size = New System.Drawing.Size(143, 13)
        Me.lbl_SercviceDt2.TabIndex = 355
        Me.lbl_SercviceDt2.Text = "Service Install Date :"
        '
        'lbl_RegulatorDt2
        '
        Me.lbl_RegulatorDt2.AutoSize = True
        Me.lbl_RegulatorDt2.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_RegulatorDt2.Location = New System.Drawing.Point(6, 483)
        Me.lbl_RegulatorDt2.Name = "lbl_RegulatorDt2"
        Me.lbl_RegulatorDt2.Size = New System.Drawing.Size(157, 13)
        Me.lbl_RegulatorDt2.TabIndex = 354
        Me.lbl_RegulatorDt2.Text = "Regulator Install Date:"
        '
        'lbl_MaterialType2
        '
        Me.lbl_MaterialType2.AutoSize = True
        Me.lbl_MaterialType2.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_MaterialType2.Location = New System.Drawing.Point(267, 357)
        Me.lbl_MaterialType2.Name = "lbl_MaterialType2"
        Me.lbl_MaterialType2.Size = New System.Drawing.Size(105, 13)
        Me.lbl_MaterialType2.TabIndex = 353
        Me.lbl_MaterialType2.Text = "*Material Type:"
        '
        'lbl_Status2
        '
        Me.lbl_Status2.AutoSize = True
        Me.lbl_Status2.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Status2.Location = New System.Drawing.Point(313, 457)
        Me.lbl_Status2.Name = "lbl_Status2"
        Me.lbl_Status2.Size = New System.Drawing.Size(59, 13)
        Me.lbl_Status2.TabIndex = 352
        Me.lbl_Status2.Text = "Status :"
        '
        'lbl_TypeService2
        '
        Me.lbl_TypeService2.AutoSize = True
        Me.lbl_TypeService2.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_TypeService2.Location = New System.Drawing.Point(255, 408)
        Me.lbl_TypeService2.Name = "lbl_TypeService2"
        Me.lbl_TypeService2.Size = New System.Drawing.Size(117, 13)
        Me.lbl_TypeService2.TabIndex = 351
        Me.lbl_TypeService2.Text = "*Type Of Service:"
        '
        'txt_GridCode2
        '
        Me.txt_GridCode2.Location = New System.Drawing.Point(127, 177)
        Me.txt_GridCode2.Name = "txt_GridCode2"
        Me.txt_GridCode2.Size = New System.Drawing.Size(111, 20)
        Me.txt_GridCode2.TabIndex = 19
        '
        'txt_LinenNo2
        '
        Me.txt_LinenNo2.Location = New System.Drawing.Point(127, 404)
        Me.txt_LinenNo2.Name = "txt_LinenNo2"
        Me.txt_LinenNo2.Size = New System.Drawing.Size(111, 20)
        Me.txt_LinenNo2.TabIndex = 35
        '
        'lbl_GridCode2
        '
        Me.lbl_GridCode2.AutoSize = True
        Me.lbl_GridCode2.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_GridCode2.Location = New System.Drawing.Point(52, 181)
        Me.lbl_GridCode2.Name = "lbl_GridCode2"
        Me.lbl_GridCode2.Size = New System.Drawing.Size(75, 13)
        Me.lbl_GridCode2.TabIndex = 343
        Me.lbl_GridCode2.Text = "Grid Code:"
        '
        'lbl_Subdiv2
        '
        Me.lbl_Subdiv2.AutoSize = True
        Me.lbl_Subdiv2.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Subdiv2.Location = New System.Drawing.Point(1, 131)
        Me.lbl_Subdiv2.Name = "lbl_Subdiv2"
        Me.lbl_Subdiv2.Size = New System.Drawing.Size(126, 13)
        Me.lbl_Subdiv2.TabIndex = 342
        Me.lbl_Subdiv2.Text = "Subdivision Name:"
        '
        'lbl_LinenNo2
        '
        Me.lbl_LinenNo2.AutoSize = True
        Me.lbl_LinenNo2.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_LinenNo2.Location = New System.Drawing.Point(27, 408)
        Me.lbl_LinenNo2.Name = "lbl_LinenNo2"
        Me.lbl_LinenNo2.Size = New System.Drawing.Size(100, 13)
        Me.lbl_LinenNo2.TabIndex = 341
        Me.lbl_LinenNo2.Text = "Linen Number:"
        '
        'lbl_RiserType2
        '
        Me.lbl_RiserType2.AutoSize = True
        Me.lbl_RiserType2.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_RiserType2.Location = New System.Drawing.Point(48, 357)
        Me.lbl_RiserType2.Name = "lbl_RiserType2"
        Me.lbl_RiserType2.Size = New System.Drawing.Size(79, 13)
        Me.lbl_RiserType2.TabIndex = 340
        Me.lbl_RiserType2.Text = "Riser Type:"
        '
        'txt_SiteID2
        '
        Me.txt_SiteID2.Location = New System.Drawing.Point(115, 3)
        Me.txt_SiteID2.Name = "txt_SiteID2"
        Me.txt_SiteID2.Size = New System.Drawing.Size(248, 20)
        Me.txt_SiteID2.TabIndex = 1
        '
        'lbl_Suffix2
        '
        Me.lbl_Suffix2.AutoSize = True
        Me.lbl_Suffix2.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Suffix2.Location = New System.Drawing.Point(375, 24)
        Me.lbl_Suffix2.Name = "lbl_Suffix2"
        Me.lbl_Suffix2.Size = New System.Drawing.Size(53, 13)
        Me.lbl_Suffix2.TabIndex = 338
        Me.lbl_Suffix2.Text = "*Suffix:"
        '
        'lbl_StreetName2
        '
        Me.lbl_StreetName2.AutoSize = True
        Me.lbl_StreetName2.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_StreetName2.Location = New System.Drawing.Point(169, 23)
        Me.lbl_StreetName2.Name = "lbl_StreetName2"
        Me.lbl_StreetName2.Size = New System.Drawing.Size(99, 13)
        Me.lbl_StreetName2.TabIndex = 336
        Me.lbl_StreetName2.Text = "*Street Name:"
        '
        'lbl_Prefix2
        '
        Me.lbl_Prefix2.AutoSize = True
        Me.lbl_Prefix2.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Prefix2.Location = New System.Drawing.Point(112, 23)
        Me.lbl_Prefix2.Name = "lbl_Prefix2"
        Me.lbl_Prefix2.Size = New System.Drawing.Size(48, 13)
        Me.lbl_Prefix2.TabIndex = 333
        Me.lbl_Prefix2.Text = "*Prefix"
        '
        'lbl_County2
        '
        Me.lbl_County2.AutoSize = True
        Me.lbl_County2.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_County2.Location = New System.Drawing.Point(23, 105)
        Me.lbl_County2.Name = "lbl_County2"
        Me.lbl_County2.Size = New System.Drawing.Size(104, 13)
        Me.lbl_County2.TabIndex = 331
        Me.lbl_County2.Text = "*County Name:"
        '
        'lbl_City2
        '
        Me.lbl_City2.AutoSize = True
        Me.lbl_City2.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_City2.Location = New System.Drawing.Point(370, 60)
        Me.lbl_City2.Name = "lbl_City2"
        Me.lbl_City2.Size = New System.Drawing.Size(83, 13)
        Me.lbl_City2.TabIndex = 330
        Me.lbl_City2.Text = "*City Name:"
        '
        'lbl_Township2
        '
        Me.lbl_Township2.AutoSize = True
        Me.lbl_Township2.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Township2.Location = New System.Drawing.Point(253, 105)
        Me.lbl_Township2.Name = "lbl_Township2"
        Me.lbl_Township2.Size = New System.Drawing.Size(119, 13)
        Me.lbl_Township2.TabIndex = 319
        Me.lbl_Township2.Text = "*Township Name:"
        '
        'lbl_LOA2
        '
        Me.lbl_LOA2.AutoSize = True
        Me.lbl_LOA2.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_LOA2.Location = New System.Drawing.Point(81, 156)
        Me.lbl_LOA2.Name = "lbl_LOA2"
        Me.lbl_LOA2.Size = New System.Drawing.Size(46, 13)
        Me.lbl_LOA2.TabIndex = 315
        Me.lbl_LOA2.Text = "*LOA :"
        '
        'txt_RetireDt2
        '
        Me.txt_RetireDt2.Location = New System.Drawing.Point(373, 479)
        Me.txt_RetireDt2.Name = "txt_RetireDt2"
        Me.txt_RetireDt2.Size = New System.Drawing.Size(113, 20)
        Me.txt_RetireDt2.TabIndex = 42
        '
        'lbl_SiteID2
        '
        Me.lbl_SiteID2.AutoSize = True
        Me.lbl_SiteID2.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_SiteID2.Location = New System.Drawing.Point(6, 5)
        Me.lbl_SiteID2.Name = "lbl_SiteID2"
        Me.lbl_SiteID2.Size = New System.Drawing.Size(61, 13)
        Me.lbl_SiteID2.TabIndex = 0
        Me.lbl_SiteID2.Text = "*Site ID:"
        '
        'txt_StreetNo2
        '
        Me.txt_StreetNo2.Location = New System.Drawing.Point(6, 37)
        Me.txt_StreetNo2.Name = "txt_StreetNo2"
        Me.txt_StreetNo2.Size = New System.Drawing.Size(49, 20)
        Me.txt_StreetNo2.TabIndex = 2
        '
        'lbl_StrNo2
        '
        Me.lbl_StrNo2.AutoSize = True
        Me.lbl_StrNo2.Font = New System.Drawing.Font("Lucida Sans", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_StrNo2.Location = New System.Drawing.Point(6, 23)
        Me.lbl_StrNo2.Name = "lbl_StrNo2"
        Me.lbl_StrNo2.Size = New System.Drawing.Size(54, 13)
        Me.lbl_StrNo2.TabIndex = 237
        Me.lbl_StrNo2.Text = "*Str No"
        '
        'btn_submit
        '
        Me.btn_submit.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_submit.Location = New System.Drawing.Point(419, 547)
        Me.btn_submit.Name = "btn_submit"
        Me.btn_submit.Size = New System.Drawing.Size(75, 23)
        Me.btn_submit.TabIndex = 43
        Me.btn_submit.Text = "SUBMIT"
        Me.btn_submit.UseVisualStyleBackColor = True
        '
        'btn_reset
        '
        Me.btn_reset.Font = New System.Drawing.Font("Arial Narrow", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_reset.Location = New System.Drawing.Point(337, 547)
        Me.btn_reset.Name = "btn_reset"
        Me.btn_reset.Size = New System.Drawing.Size(75, 23)
        Me.btn_reset.TabIndex = 42
        Me.btn_reset.Text = "RESET"
        Me.btn_reset.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btn_premiselookup)
        Me.GroupBox1.Controls.Add(Me.Label32)
        Me.GroupBox1.Controls.Add(Me.cmb_formtype)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(503, 28)
        Me.GroupBox1.TabIndex = 22
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = " Form type"
        '
        'btn_premiselookup
        '
        Me.btn_premiselookup.Location = New System.Drawing.Point(406, 6)
        Me.btn_premiselookup.Name = "btn_premiselookup"
        Me.btn_premiselookup.Size = New System.Drawing.Size(85, 23)
        Me.btn_premiselookup.TabIndex = 3
        Me.btn_premiselookup.Text = "Get Assetnum"
        Me.btn_premiselookup.UseVisualStyleBackColor = True
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(115, 9)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(90, 13)
        Me.Label32.TabIndex = 0
        Me.Label32.Text = " FORM TYPE :"
        '
        'cmb_formtype
        '
        Me.cmb_formtype.FormattingEnabled = True
        Me.cmb_formtype.Items.AddRange(New Object() {"Service Record", "Service Record-2"})
        Me.cmb_formtype.Location = New System.Drawing.Point(209, 5)
        Me.cmb_formtype.Name = "cmb_formtype"
        Me.cmb_formtype.Size = New System.Drawing.Size(191, 21)
        Me.cmb_formtype.TabIndex = 1
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.btn_go)
        Me.GroupBox4.Controls.Add(Me.txt_FileStatus)
        Me.GroupBox4.Controls.Add(Me.txt_EntryBy)
        Me.GroupBox4.Controls.Add(Me.Label19)
        Me.GroupBox4.Controls.Add(Me.txt_filedesc)
        Me.GroupBox4.Controls.Add(Me.txt_fileid)
        Me.GroupBox4.Controls.Add(Me.Label36)
        Me.GroupBox4.Controls.Add(Me.Label35)
        Me.GroupBox4.Location = New System.Drawing.Point(519, 1)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(726, 34)
        Me.GroupBox4.TabIndex = 24
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Image File Details :"
        '
        'btn_go
        '
        Me.btn_go.Location = New System.Drawing.Point(118, 8)
        Me.btn_go.Name = "btn_go"
        Me.btn_go.Size = New System.Drawing.Size(44, 23)
        Me.btn_go.TabIndex = 190
        Me.btn_go.Text = "Go"
        Me.btn_go.UseVisualStyleBackColor = True
        '
        'txt_FileStatus
        '
        Me.txt_FileStatus.Location = New System.Drawing.Point(168, 12)
        Me.txt_FileStatus.Name = "txt_FileStatus"
        Me.txt_FileStatus.ReadOnly = True
        Me.txt_FileStatus.Size = New System.Drawing.Size(92, 20)
        Me.txt_FileStatus.TabIndex = 189
        '
        'txt_EntryBy
        '
        Me.txt_EntryBy.Enabled = False
        Me.txt_EntryBy.Location = New System.Drawing.Point(595, 11)
        Me.txt_EntryBy.Name = "txt_EntryBy"
        Me.txt_EntryBy.Size = New System.Drawing.Size(126, 20)
        Me.txt_EntryBy.TabIndex = 188
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(536, 15)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(62, 13)
        Me.Label19.TabIndex = 187
        Me.Label19.Text = "Entry By :"
        '
        'txt_filedesc
        '
        Me.txt_filedesc.Location = New System.Drawing.Point(331, 11)
        Me.txt_filedesc.Name = "txt_filedesc"
        Me.txt_filedesc.ReadOnly = True
        Me.txt_filedesc.Size = New System.Drawing.Size(205, 20)
        Me.txt_filedesc.TabIndex = 1
        '
        'txt_fileid
        '
        Me.txt_fileid.Location = New System.Drawing.Point(52, 12)
        Me.txt_fileid.Name = "txt_fileid"
        Me.txt_fileid.Size = New System.Drawing.Size(63, 20)
        Me.txt_fileid.TabIndex = 0
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(260, 16)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(68, 13)
        Me.Label36.TabIndex = 186
        Me.Label36.Text = "File Desc :"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(1, 15)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(52, 13)
        Me.Label35.TabIndex = 185
        Me.Label35.Text = "File ID :"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Panel_ServiceRecord2)
        Me.GroupBox2.Controls.Add(Me.Panel_ServiceRecord)
        Me.GroupBox2.Controls.Add(Me.btn_reset)
        Me.GroupBox2.Controls.Add(Me.btn_submit)
        Me.GroupBox2.Location = New System.Drawing.Point(3, 37)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(503, 596)
        Me.GroupBox2.TabIndex = 23
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Data Entry ( * marked are critical fields)"
        '
        'ViewandQA
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1346, 609)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox6)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox2)
        Me.Name = "ViewandQA"
        Me.Text = "ViewandQA"
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.Panel_ServiceRecord.ResumeLayout(False)
        Me.Panel_ServiceRecord.PerformLayout()
        Me.Panel_ServiceRecord2.ResumeLayout(False)
        Me.Panel_ServiceRecord2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
End Namespace
