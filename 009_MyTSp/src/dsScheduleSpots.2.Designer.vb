Partial Public Class dsScheduleSpots
    Inherits Global.System.Data.DataSet
    
    Partial Public Class prcSchedule_View_MediaPlans_SpotsDataTable
        Inherits Global.System.Data.TypedTableBase(Of prcSchedule_View_MediaPlans_SpotsRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Friend Sub InitVars()
            Me.columnsch_ID = MyBase.Columns("sch_ID")
            Me.columncm_ID = MyBase.Columns("cm_ID")
            Me.columnwebTSstatus = MyBase.Columns("webTSstatus")
            Me.columndpi_webTSstatus = MyBase.Columns("dpi_webTSstatus")
            Me.columncm_ct_nr = MyBase.Columns("cm_ct_nr")
            Me.columnag_name = MyBase.Columns("ag_name")
            Me.columncl_name = MyBase.Columns("cl_name")
            Me.columnpr_name = MyBase.Columns("pr_name")
            Me.columnMPspname = MyBase.Columns("MPspname")
            Me.columnMPsplg = MyBase.Columns("MPsplg")
            Me.columncm_date = MyBase.Columns("cm_date")
            Me.columnMPdate = MyBase.Columns("MPdate")
            Me.columnDPtimeslot = MyBase.Columns("DPtimeslot")
            Me.columnDPprogramul = MyBase.Columns("DPprogramul")
            Me.columnDPbreak = MyBase.Columns("DPbreak")
            Me.columnDPbrhour = MyBase.Columns("DPbrhour")
            Me.columncmasrunhe = MyBase.Columns("cmasrunhe")
            Me.columncm_asrunhe = MyBase.Columns("cm_asrunhe")
            Me.columncmasrunh = MyBase.Columns("cmasrunh")
            Me.columncm_asrunh = MyBase.Columns("cm_asrunh")
            Me.columnMPtimeslot = MyBase.Columns("MPtimeslot")
            Me.columnMPprogramul = MyBase.Columns("MPprogramul")
            Me.columnMPbreak = MyBase.Columns("MPbreak")
            Me.columncm_rtg = MyBase.Columns("cm_rtg")
            Me.columncm_grp = MyBase.Columns("cm_grp")
            Me.columncm_rtgest = MyBase.Columns("cm_rtgest")
            Me.columncm_grpest = MyBase.Columns("cm_grpest")
            Me.columncm_notes1 = MyBase.Columns("cm_notes1")
            Me.columncm_notes2 = MyBase.Columns("cm_notes2")
            Me.columntyp_name = MyBase.Columns("typ_name")
            Me.columntyp_short = MyBase.Columns("typ_short")
            Me.columnch_name = MyBase.Columns("ch_name")
            Me.columnDPdate = MyBase.Columns("DPdate")
            Me.columnch_ptstart = MyBase.Columns("ch_ptstart")
            Me.columnch_ptend = MyBase.Columns("ch_ptend")
            Me.columndpb_offair = MyBase.Columns("dpb_offair")
            Me.columncm_tape = MyBase.Columns("cm_tape")
            Me.columnInOut = MyBase.Columns("InOut")
            Me.columnTimeband = MyBase.Columns("Timeband")
            Me.columnPrice = MyBase.Columns("Price")
            Me.columnPriceEstimat = MyBase.Columns("PriceEstimat")
            Me.columnPriceActEst = MyBase.Columns("PriceActEst")
            Me.columnCurrency = MyBase.Columns("Currency")
            Me.columnTimeslot = MyBase.Columns("Timeslot")
            Me.columnmpMonthYear = MyBase.Columns("mpMonthYear")
            Me.columntg_name = MyBase.Columns("tg_name")
            Me.columnct_grpbuget1 = MyBase.Columns("ct_grpbuget1")
            Me.columncm_ext_ID = MyBase.Columns("cm_ext_ID")
            Me.columnas_code = MyBase.Columns("as_code")
            Me.columnas_TVDID = MyBase.Columns("as_TVDID")
            Me.columnbroadcast_id = MyBase.Columns("broadcast_id")
            Me.columncm_ch_ID = MyBase.Columns("cm_ch_ID")
            Me.columncm_ct_ID = MyBase.Columns("cm_ct_ID")
            Me.columncm_dp_ID = MyBase.Columns("cm_dp_ID")
            Me.columncm_dp_pID = MyBase.Columns("cm_dp_pID")
            Me.columncm_dp_IDa = MyBase.Columns("cm_dp_IDa")
            Me.columncm_dp_pIDa = MyBase.Columns("cm_dp_pIDa")
            Me.columnct_cl_ID = MyBase.Columns("ct_cl_ID")
            Me.columnct_ag_ID = MyBase.Columns("ct_ag_ID")
            Me.columnct_pr_ID = MyBase.Columns("ct_pr_ID")
            Me.columnmp_id = MyBase.Columns("mp_id")
            Me.columnm_id = MyBase.Columns("m_id")
            Me.columncy_id = MyBase.Columns("cy_id")
            Me.columnadv_id = MyBase.Columns("adv_id")
            Me.columncmp_id = MyBase.Columns("cmp_id")
            Me.columnch_id = MyBase.Columns("ch_id")
            Me.columnar_advertiser = MyBase.Columns("ar_advertiser")
            Me.columnar_brand = MyBase.Columns("ar_brand")
            Me.columnar_broadcast = MyBase.Columns("ar_broadcast")
            Me.columnar_campaign = MyBase.Columns("ar_campaign")
            Me.columnar_model = MyBase.Columns("ar_model")
            Me.columnar_length = MyBase.Columns("ar_length")
            Me.columnar_pib = MyBase.Columns("ar_pib")
            Me.columnar_spib = MyBase.Columns("ar_spib")
            Me.columnsch_cr_date = MyBase.Columns("sch_cr_date")
            Me.columnsch_md_date = MyBase.Columns("sch_md_date")
            Me.columnDealCPPCor30 = MyBase.Columns("DealCPPCor30")
            Me.columnPriceCor30 = MyBase.Columns("PriceCor30")
            Me.columnm_name = MyBase.Columns("m_name")
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Private Sub InitClass()
            Me.columnsch_ID = New Global.System.Data.DataColumn("sch_ID", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsch_ID)
            Me.columncm_ID = New Global.System.Data.DataColumn("cm_ID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncm_ID)
            Me.columnwebTSstatus = New Global.System.Data.DataColumn("webTSstatus", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnwebTSstatus)
            Me.columndpi_webTSstatus = New Global.System.Data.DataColumn("dpi_webTSstatus", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndpi_webTSstatus)
            Me.columncm_ct_nr = New Global.System.Data.DataColumn("cm_ct_nr", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncm_ct_nr)
            Me.columnag_name = New Global.System.Data.DataColumn("ag_name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnag_name)
            Me.columncl_name = New Global.System.Data.DataColumn("cl_name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncl_name)
            Me.columnpr_name = New Global.System.Data.DataColumn("pr_name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnpr_name)
            Me.columnMPspname = New Global.System.Data.DataColumn("MPspname", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMPspname)
            Me.columnMPsplg = New Global.System.Data.DataColumn("MPsplg", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMPsplg)
            Me.columncm_date = New Global.System.Data.DataColumn("cm_date", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncm_date)
            Me.columnMPdate = New Global.System.Data.DataColumn("MPdate", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMPdate)
            Me.columnDPtimeslot = New Global.System.Data.DataColumn("DPtimeslot", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDPtimeslot)
            Me.columnDPprogramul = New Global.System.Data.DataColumn("DPprogramul", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDPprogramul)
            Me.columnDPbreak = New Global.System.Data.DataColumn("DPbreak", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDPbreak)
            Me.columnDPbrhour = New Global.System.Data.DataColumn("DPbrhour", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDPbrhour)
            Me.columncmasrunhe = New Global.System.Data.DataColumn("cmasrunhe", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncmasrunhe)
            Me.columncm_asrunhe = New Global.System.Data.DataColumn("cm_asrunhe", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncm_asrunhe)
            Me.columncmasrunh = New Global.System.Data.DataColumn("cmasrunh", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncmasrunh)
            Me.columncm_asrunh = New Global.System.Data.DataColumn("cm_asrunh", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncm_asrunh)
            Me.columnMPtimeslot = New Global.System.Data.DataColumn("MPtimeslot", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMPtimeslot)
            Me.columnMPprogramul = New Global.System.Data.DataColumn("MPprogramul", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMPprogramul)
            Me.columnMPbreak = New Global.System.Data.DataColumn("MPbreak", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnMPbreak)
            Me.columncm_rtg = New Global.System.Data.DataColumn("cm_rtg", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncm_rtg)
            Me.columncm_grp = New Global.System.Data.DataColumn("cm_grp", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncm_grp)
            Me.columncm_rtgest = New Global.System.Data.DataColumn("cm_rtgest", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncm_rtgest)
            Me.columncm_grpest = New Global.System.Data.DataColumn("cm_grpest", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncm_grpest)
            Me.columncm_notes1 = New Global.System.Data.DataColumn("cm_notes1", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncm_notes1)
            Me.columncm_notes2 = New Global.System.Data.DataColumn("cm_notes2", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncm_notes2)
            Me.columntyp_name = New Global.System.Data.DataColumn("typ_name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntyp_name)
            Me.columntyp_short = New Global.System.Data.DataColumn("typ_short", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntyp_short)
            Me.columnch_name = New Global.System.Data.DataColumn("ch_name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnch_name)
            Me.columnDPdate = New Global.System.Data.DataColumn("DPdate", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDPdate)
            Me.columnch_ptstart = New Global.System.Data.DataColumn("ch_ptstart", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnch_ptstart)
            Me.columnch_ptend = New Global.System.Data.DataColumn("ch_ptend", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnch_ptend)
            Me.columndpb_offair = New Global.System.Data.DataColumn("dpb_offair", GetType(Boolean), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndpb_offair)
            Me.columncm_tape = New Global.System.Data.DataColumn("cm_tape", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncm_tape)
            Me.columnInOut = New Global.System.Data.DataColumn("InOut", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnInOut)
            Me.columnTimeband = New Global.System.Data.DataColumn("Timeband", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTimeband)
            Me.columnPrice = New Global.System.Data.DataColumn("Price", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPrice)
            Me.columnPriceEstimat = New Global.System.Data.DataColumn("PriceEstimat", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPriceEstimat)
            Me.columnPriceActEst = New Global.System.Data.DataColumn("PriceActEst", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPriceActEst)
            Me.columnCurrency = New Global.System.Data.DataColumn("Currency", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnCurrency)
            Me.columnTimeslot = New Global.System.Data.DataColumn("Timeslot", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTimeslot)
            Me.columnmpMonthYear = New Global.System.Data.DataColumn("mpMonthYear", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmpMonthYear)
            Me.columntg_name = New Global.System.Data.DataColumn("tg_name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columntg_name)
            Me.columnct_grpbuget1 = New Global.System.Data.DataColumn("ct_grpbuget1", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnct_grpbuget1)
            Me.columncm_ext_ID = New Global.System.Data.DataColumn("cm_ext_ID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncm_ext_ID)
            Me.columnas_code = New Global.System.Data.DataColumn("as_code", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnas_code)
            Me.columnas_TVDID = New Global.System.Data.DataColumn("as_TVDID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnas_TVDID)
            Me.columnbroadcast_id = New Global.System.Data.DataColumn("broadcast_id", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnbroadcast_id)
            Me.columncm_ch_ID = New Global.System.Data.DataColumn("cm_ch_ID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncm_ch_ID)
            Me.columncm_ct_ID = New Global.System.Data.DataColumn("cm_ct_ID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncm_ct_ID)
            Me.columncm_dp_ID = New Global.System.Data.DataColumn("cm_dp_ID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncm_dp_ID)
            Me.columncm_dp_pID = New Global.System.Data.DataColumn("cm_dp_pID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncm_dp_pID)
            Me.columncm_dp_IDa = New Global.System.Data.DataColumn("cm_dp_IDa", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncm_dp_IDa)
            Me.columncm_dp_pIDa = New Global.System.Data.DataColumn("cm_dp_pIDa", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncm_dp_pIDa)
            Me.columnct_cl_ID = New Global.System.Data.DataColumn("ct_cl_ID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnct_cl_ID)
            Me.columnct_ag_ID = New Global.System.Data.DataColumn("ct_ag_ID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnct_ag_ID)
            Me.columnct_pr_ID = New Global.System.Data.DataColumn("ct_pr_ID", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnct_pr_ID)
            Me.columnmp_id = New Global.System.Data.DataColumn("mp_id", GetType(Long), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmp_id)
            Me.columnm_id = New Global.System.Data.DataColumn("m_id", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnm_id)
            Me.columncy_id = New Global.System.Data.DataColumn("cy_id", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncy_id)
            Me.columnadv_id = New Global.System.Data.DataColumn("adv_id", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnadv_id)
            Me.columncmp_id = New Global.System.Data.DataColumn("cmp_id", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncmp_id)
            Me.columnch_id = New Global.System.Data.DataColumn("ch_id", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnch_id)
            Me.columnar_advertiser = New Global.System.Data.DataColumn("ar_advertiser", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnar_advertiser)
            Me.columnar_brand = New Global.System.Data.DataColumn("ar_brand", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnar_brand)
            Me.columnar_broadcast = New Global.System.Data.DataColumn("ar_broadcast", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnar_broadcast)
            Me.columnar_campaign = New Global.System.Data.DataColumn("ar_campaign", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnar_campaign)
            Me.columnar_model = New Global.System.Data.DataColumn("ar_model", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnar_model)
            Me.columnar_length = New Global.System.Data.DataColumn("ar_length", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnar_length)
            Me.columnar_pib = New Global.System.Data.DataColumn("ar_pib", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnar_pib)
            Me.columnar_spib = New Global.System.Data.DataColumn("ar_spib", GetType(Integer), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnar_spib)
            Me.columnsch_cr_date = New Global.System.Data.DataColumn("sch_cr_date", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsch_cr_date)
            Me.columnsch_md_date = New Global.System.Data.DataColumn("sch_md_date", GetType(Date), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsch_md_date)
            Me.columnDealCPPCor30 = New Global.System.Data.DataColumn("DealCPPCor30", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDealCPPCor30)
            Me.columnPriceCor30 = New Global.System.Data.DataColumn("PriceCor30", GetType(Decimal), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPriceCor30)
            Me.columnm_name = New Global.System.Data.DataColumn("m_name", GetType(String), Nothing, Global.System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnm_name)
            Me.Constraints.Add(New Global.System.Data.UniqueConstraint("Constraint1", New Global.System.Data.DataColumn() {Me.columnsch_ID}, true))
            Me.columnsch_ID.AutoIncrement = true
            Me.columnsch_ID.AllowDBNull = false
            Me.columnsch_ID.ReadOnly = true
            Me.columnsch_ID.Unique = true
            Me.columncm_ID.AllowDBNull = false
            Me.columncm_ID.MaxLength = 60
            Me.columnag_name.MaxLength = 200
            Me.columncl_name.MaxLength = 200
            Me.columnpr_name.MaxLength = 200
            Me.columnMPspname.MaxLength = 200
            Me.columnDPtimeslot.MaxLength = 20
            Me.columnDPprogramul.MaxLength = 400
            Me.columnDPbreak.MaxLength = 10
            Me.columnDPbrhour.MaxLength = 6
            Me.columncmasrunhe.MaxLength = 15
            Me.columncmasrunh.MaxLength = 15
            Me.columnMPtimeslot.MaxLength = 20
            Me.columnMPprogramul.MaxLength = 400
            Me.columnMPbreak.MaxLength = 10
            Me.columncm_notes1.MaxLength = 400
            Me.columncm_notes2.MaxLength = 400
            Me.columntyp_name.MaxLength = 100
            Me.columntyp_short.MaxLength = 10
            Me.columnch_name.MaxLength = 200
            Me.columncm_tape.MaxLength = 100
            Me.columnInOut.MaxLength = 10
            Me.columnTimeband.MaxLength = 20
            Me.columnCurrency.MaxLength = 5
            Me.columnTimeslot.MaxLength = 20
            Me.columnmpMonthYear.MaxLength = 50
            Me.columntg_name.MaxLength = 100
            Me.columncm_ext_ID.MaxLength = 100
            Me.columnas_code.MaxLength = 10
            Me.columnas_TVDID.MaxLength = 100
            Me.columnbroadcast_id.MaxLength = 100
            Me.columncm_ch_ID.MaxLength = 60
            Me.columncm_ct_ID.MaxLength = 60
            Me.columncm_dp_ID.MaxLength = 60
            Me.columncm_dp_pID.MaxLength = 60
            Me.columncm_dp_IDa.MaxLength = 60
            Me.columncm_dp_pIDa.MaxLength = 60
            Me.columnct_cl_ID.MaxLength = 60
            Me.columnct_ag_ID.MaxLength = 60
            Me.columnct_pr_ID.MaxLength = 60
            Me.columnar_advertiser.MaxLength = 200
            Me.columnar_brand.MaxLength = 200
            Me.columnar_broadcast.MaxLength = 200
            Me.columnar_campaign.MaxLength = 200
            Me.columnar_model.MaxLength = 200
            Me.columnsch_cr_date.AllowDBNull = false
            Me.columnsch_md_date.AllowDBNull = false
            Me.columnDealCPPCor30.AllowDBNull = false
            Me.columnPriceCor30.AllowDBNull = false
            Me.columnm_name.MaxLength = 400
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function NewprcSchedule_View_MediaPlans_SpotsRow() As prcSchedule_View_MediaPlans_SpotsRow
            Return CType(Me.NewRow,prcSchedule_View_MediaPlans_SpotsRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New prcSchedule_View_MediaPlans_SpotsRow(builder)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(prcSchedule_View_MediaPlans_SpotsRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowChanged(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.prcSchedule_View_MediaPlans_SpotsRowChangedEvent) Is Nothing) Then
                RaiseEvent prcSchedule_View_MediaPlans_SpotsRowChanged(Me, New prcSchedule_View_MediaPlans_SpotsRowChangeEvent(CType(e.Row,prcSchedule_View_MediaPlans_SpotsRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowChanging(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.prcSchedule_View_MediaPlans_SpotsRowChangingEvent) Is Nothing) Then
                RaiseEvent prcSchedule_View_MediaPlans_SpotsRowChanging(Me, New prcSchedule_View_MediaPlans_SpotsRowChangeEvent(CType(e.Row,prcSchedule_View_MediaPlans_SpotsRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.prcSchedule_View_MediaPlans_SpotsRowDeletedEvent) Is Nothing) Then
                RaiseEvent prcSchedule_View_MediaPlans_SpotsRowDeleted(Me, New prcSchedule_View_MediaPlans_SpotsRowChangeEvent(CType(e.Row,prcSchedule_View_MediaPlans_SpotsRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As Global.System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.prcSchedule_View_MediaPlans_SpotsRowDeletingEvent) Is Nothing) Then
                RaiseEvent prcSchedule_View_MediaPlans_SpotsRowDeleting(Me, New prcSchedule_View_MediaPlans_SpotsRowChangeEvent(CType(e.Row,prcSchedule_View_MediaPlans_SpotsRow), e.Action))
            End If
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub RemoveprcSchedule_View_MediaPlans_SpotsRow(ByVal row As prcSchedule_View_MediaPlans_SpotsRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As dsScheduleSpots = New dsScheduleSpots()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "prcSchedule_View_MediaPlans_SpotsDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Try 
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                        s2.SetLength(0)
                        schema.Write(s2)
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0
                            
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                                
                                
                            Loop
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If
                        
                    Loop
                Finally
                    If (Not (s1) Is Nothing) Then
                        s1.Close
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close
                    End If
                End Try
            End If
            xs.Add(dsSchema)
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class prcSchedule_View_MediaPlans_SpotsRow
        Inherits Global.System.Data.DataRow
        
        Private tableprcSchedule_View_MediaPlans_Spots As prcSchedule_View_MediaPlans_SpotsDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableprcSchedule_View_MediaPlans_Spots = CType(Me.Table,prcSchedule_View_MediaPlans_SpotsDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property sch_ID() As Long
            Get
                Return CType(Me(Me.tableprcSchedule_View_MediaPlans_Spots.sch_IDColumn),Long)
            End Get
            Set
                Me(Me.tableprcSchedule_View_MediaPlans_Spots.sch_IDColumn) = value
            End Set
        End Property
    End Class
    
End Class
