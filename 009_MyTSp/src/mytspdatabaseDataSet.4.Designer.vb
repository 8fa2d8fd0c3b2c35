Option Strict Off
Option Explicit On

Partial Public Class mytspdatabaseDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class prcSchedule_View_MediaPlans_SpotsRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property dpb_offair() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableprcSchedule_View_MediaPlans_Spots.dpb_offairColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dpb_offair' in table 'prcSchedule_View_MediaPlans_Spots' i"& _ 
                            "s DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableprcSchedule_View_MediaPlans_Spots.dpb_offairColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property cm_tape() As String
            Get
                Try 
                    Return CType(Me(Me.tableprcSchedule_View_MediaPlans_Spots.cm_tapeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'cm_tape' in table 'prcSchedule_View_MediaPlans_Spots' is D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableprcSchedule_View_MediaPlans_Spots.cm_tapeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property InOut() As String
            Get
                Try 
                    Return CType(Me(Me.tableprcSchedule_View_MediaPlans_Spots.InOutColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'InOut' in table 'prcSchedule_View_MediaPlans_Spots' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableprcSchedule_View_MediaPlans_Spots.InOutColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Timeband() As String
            Get
                Try 
                    Return CType(Me(Me.tableprcSchedule_View_MediaPlans_Spots.TimebandColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Timeband' in table 'prcSchedule_View_MediaPlans_Spots' is "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableprcSchedule_View_MediaPlans_Spots.TimebandColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Price() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableprcSchedule_View_MediaPlans_Spots.PriceColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Price' in table 'prcSchedule_View_MediaPlans_Spots' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableprcSchedule_View_MediaPlans_Spots.PriceColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property PriceEstimat() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableprcSchedule_View_MediaPlans_Spots.PriceEstimatColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PriceEstimat' in table 'prcSchedule_View_MediaPlans_Spots'"& _ 
                            " is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableprcSchedule_View_MediaPlans_Spots.PriceEstimatColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property PriceActEst() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableprcSchedule_View_MediaPlans_Spots.PriceActEstColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'PriceActEst' in table 'prcSchedule_View_MediaPlans_Spots' i"& _ 
                            "s DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableprcSchedule_View_MediaPlans_Spots.PriceActEstColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Currency() As String
            Get
                Try 
                    Return CType(Me(Me.tableprcSchedule_View_MediaPlans_Spots.CurrencyColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Currency' in table 'prcSchedule_View_MediaPlans_Spots' is D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableprcSchedule_View_MediaPlans_Spots.CurrencyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property Timeslot() As String
            Get
                Try 
                    Return CType(Me(Me.tableprcSchedule_View_MediaPlans_Spots.TimeslotColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'Timeslot' in table 'prcSchedule_View_MediaPlans_Spots' is D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableprcSchedule_View_MediaPlans_Spots.TimeslotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property mpMonthYear() As String
            Get
                Try 
                    Return CType(Me(Me.tableprcSchedule_View_MediaPlans_Spots.mpMonthYearColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'mpMonthYear' in table 'prcSchedule_View_MediaPlans_Spots' i"& _ 
                            "s DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableprcSchedule_View_MediaPlans_Spots.mpMonthYearColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property tg_name() As String
            Get
                Try 
                    Return CType(Me(Me.tableprcSchedule_View_MediaPlans_Spots.tg_nameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'tg_name' in table 'prcSchedule_View_MediaPlans_Spots' is D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableprcSchedule_View_MediaPlans_Spots.tg_nameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ct_grpbuget1() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableprcSchedule_View_MediaPlans_Spots.ct_grpbuget1Column),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ct_grpbuget1' in table 'prcSchedule_View_MediaPlans_Spots' "& _ 
                            "is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableprcSchedule_View_MediaPlans_Spots.ct_grpbuget1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property cm_ext_ID() As String
            Get
                Try 
                    Return CType(Me(Me.tableprcSchedule_View_MediaPlans_Spots.cm_ext_IDColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'cm_ext_ID' in table 'prcSchedule_View_MediaPlans_Spots' is "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableprcSchedule_View_MediaPlans_Spots.cm_ext_IDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property as_code() As String
            Get
                Try 
                    Return CType(Me(Me.tableprcSchedule_View_MediaPlans_Spots.as_codeColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'as_code' in table 'prcSchedule_View_MediaPlans_Spots' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableprcSchedule_View_MediaPlans_Spots.as_codeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property as_TVDID() As String
            Get
                Try 
                    Return CType(Me(Me.tableprcSchedule_View_MediaPlans_Spots.as_TVDIDColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'as_TVDID' in table 'prcSchedule_View_MediaPlans_Spots' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableprcSchedule_View_MediaPlans_Spots.as_TVDIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property broadcast_id() As String
            Get
                Try 
                    Return CType(Me(Me.tableprcSchedule_View_MediaPlans_Spots.broadcast_idColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'broadcast_id' in table 'prcSchedule_View_MediaPlans_Spots' "& _ 
                            "is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableprcSchedule_View_MediaPlans_Spots.broadcast_idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property cm_ch_ID() As String
            Get
                Try 
                    Return CType(Me(Me.tableprcSchedule_View_MediaPlans_Spots.cm_ch_IDColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'cm_ch_ID' in table 'prcSchedule_View_MediaPlans_Spots' is D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableprcSchedule_View_MediaPlans_Spots.cm_ch_IDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property cm_ct_ID() As String
            Get
                Try 
                    Return CType(Me(Me.tableprcSchedule_View_MediaPlans_Spots.cm_ct_IDColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'cm_ct_ID' in table 'prcSchedule_View_MediaPlans_Spots' is D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableprcSchedule_View_MediaPlans_Spots.cm_ct_IDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property cm_dp_ID() As String
            Get
                Try 
                    Return CType(Me(Me.tableprcSchedule_View_MediaPlans_Spots.cm_dp_IDColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'cm_dp_ID' in table 'prcSchedule_View_MediaPlans_Spots' is D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableprcSchedule_View_MediaPlans_Spots.cm_dp_IDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property cm_dp_pID() As String
            Get
                Try 
                    Return CType(Me(Me.tableprcSchedule_View_MediaPlans_Spots.cm_dp_pIDColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'cm_dp_pID' in table 'prcSchedule_View_MediaPlans_Spots' is "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableprcSchedule_View_MediaPlans_Spots.cm_dp_pIDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property cm_dp_IDa() As String
            Get
                Try 
                    Return CType(Me(Me.tableprcSchedule_View_MediaPlans_Spots.cm_dp_IDaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'cm_dp_IDa' in table 'prcSchedule_View_MediaPlans_Spots' is "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableprcSchedule_View_MediaPlans_Spots.cm_dp_IDaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property cm_dp_pIDa() As String
            Get
                Try 
                    Return CType(Me(Me.tableprcSchedule_View_MediaPlans_Spots.cm_dp_pIDaColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'cm_dp_pIDa' in table 'prcSchedule_View_MediaPlans_Spots' is "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableprcSchedule_View_MediaPlans_Spots.cm_dp_pIDaColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ct_cl_ID() As String
            Get
                Try 
                    Return CType(Me(Me.tableprcSchedule_View_MediaPlans_Spots.ct_cl_IDColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ct_cl_ID' in table 'prcSchedule_View_MediaPlans_Spots' is D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableprcSchedule_View_MediaPlans_Spots.ct_cl_IDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ct_ag_ID() As String
            Get
                Try 
                    Return CType(Me(Me.tableprcSchedule_View_MediaPlans_Spots.ct_ag_IDColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ct_ag_ID' in table 'prcSchedule_View_MediaPlans_Spots' is D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableprcSchedule_View_MediaPlans_Spots.ct_ag_IDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ct_pr_ID() As String
            Get
                Try 
                    Return CType(Me(Me.tableprcSchedule_View_MediaPlans_Spots.ct_pr_IDColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ct_pr_ID' in table 'prcSchedule_View_MediaPlans_Spots' is D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableprcSchedule_View_MediaPlans_Spots.ct_pr_IDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property mp_id() As Long
            Get
                Try 
                    Return CType(Me(Me.tableprcSchedule_View_MediaPlans_Spots.mp_idColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'mp_id' in table 'prcSchedule_View_MediaPlans_Spots' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableprcSchedule_View_MediaPlans_Spots.mp_idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property m_id() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableprcSchedule_View_MediaPlans_Spots.m_idColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'm_id' in table 'prcSchedule_View_MediaPlans_Spots' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableprcSchedule_View_MediaPlans_Spots.m_idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property cy_id() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableprcSchedule_View_MediaPlans_Spots.cy_idColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'cy_id' in table 'prcSchedule_View_MediaPlans_Spots' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableprcSchedule_View_MediaPlans_Spots.cy_idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property adv_id() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableprcSchedule_View_MediaPlans_Spots.adv_idColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'adv_id' in table 'prcSchedule_View_MediaPlans_Spots' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableprcSchedule_View_MediaPlans_Spots.adv_idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property cmp_id() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableprcSchedule_View_MediaPlans_Spots.cmp_idColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'cmp_id' in table 'prcSchedule_View_MediaPlans_Spots' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableprcSchedule_View_MediaPlans_Spots.cmp_idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ch_id() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableprcSchedule_View_MediaPlans_Spots.ch_idColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ch_id' in table 'prcSchedule_View_MediaPlans_Spots' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableprcSchedule_View_MediaPlans_Spots.ch_idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ar_advertiser() As String
            Get
                Try 
                    Return CType(Me(Me.tableprcSchedule_View_MediaPlans_Spots.ar_advertiserColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ar_advertiser' in table 'prcSchedule_View_MediaPlans_Spots'"& _ 
                            " is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableprcSchedule_View_MediaPlans_Spots.ar_advertiserColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ar_brand() As String
            Get
                Try 
                    Return CType(Me(Me.tableprcSchedule_View_MediaPlans_Spots.ar_brandColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ar_brand' in table 'prcSchedule_View_MediaPlans_Spots' is D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableprcSchedule_View_MediaPlans_Spots.ar_brandColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ar_broadcast() As String
            Get
                Try 
                    Return CType(Me(Me.tableprcSchedule_View_MediaPlans_Spots.ar_broadcastColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ar_broadcast' in table 'prcSchedule_View_MediaPlans_Spots' i"& _ 
                            "s DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableprcSchedule_View_MediaPlans_Spots.ar_broadcastColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
