Option Strict Off
Option Explicit On

Partial Public Class dsScheduleSpots
    Inherits Global.System.Data.DataSet
    
    Partial Public Class prcSchedule_View_MediaPlans_SpotsRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property cm_ID() As String
            Get
                Return CType(Me(Me.tableprcSchedule_View_MediaPlans_Spots.cm_IDColumn),String)
            End Get
            Set
                Me(Me.tableprcSchedule_View_MediaPlans_Spots.cm_IDColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property webTSstatus() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableprcSchedule_View_MediaPlans_Spots.webTSstatusColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'webTSstatus' in table 'prcSchedule_View_MediaPlans_Spots' is D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableprcSchedule_View_MediaPlans_Spots.webTSstatusColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property dpi_webTSstatus() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableprcSchedule_View_MediaPlans_Spots.dpi_webTSstatusColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dpi_webTSstatus' in table 'prcSchedule_View_MediaPlans_Spots'"& _ 
                            " is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableprcSchedule_View_MediaPlans_Spots.dpi_webTSstatusColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property cm_ct_nr() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableprcSchedule_View_MediaPlans_Spots.cm_ct_nrColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'cm_ct_nr' in table 'prcSchedule_View_MediaPlans_Spots' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableprcSchedule_View_MediaPlans_Spots.cm_ct_nrColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ag_name() As String
            Get
                Try 
                    Return CType(Me(Me.tableprcSchedule_View_MediaPlans_Spots.ag_nameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ag_name' in table 'prcSchedule_View_MediaPlans_Spots' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableprcSchedule_View_MediaPlans_Spots.ag_nameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property cl_name() As String
            Get
                Try 
                    Return CType(Me(Me.tableprcSchedule_View_MediaPlans_Spots.cl_nameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'cl_name' in table 'prcSchedule_View_MediaPlans_Spots' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableprcSchedule_View_MediaPlans_Spots.cl_nameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property pr_name() As String
            Get
                Try 
                    Return CType(Me(Me.tableprcSchedule_View_MediaPlans_Spots.pr_nameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'pr_name' in table 'prcSchedule_View_MediaPlans_Spots' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableprcSchedule_View_MediaPlans_Spots.pr_nameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property MPspname() As String
            Get
                Try 
                    Return CType(Me(Me.tableprcSchedule_View_MediaPlans_Spots.MPspnameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MPspname' in table 'prcSchedule_View_MediaPlans_Spots' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableprcSchedule_View_MediaPlans_Spots.MPspnameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property MPsplg() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableprcSchedule_View_MediaPlans_Spots.MPsplgColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MPsplg' in table 'prcSchedule_View_MediaPlans_Spots' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableprcSchedule_View_MediaPlans_Spots.MPsplgColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property cm_date() As Long
            Get
                Try 
                    Return CType(Me(Me.tableprcSchedule_View_MediaPlans_Spots.cm_dateColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'cm_date' in table 'prcSchedule_View_MediaPlans_Spots' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableprcSchedule_View_MediaPlans_Spots.cm_dateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property MPdate() As Date
            Get
                Try 
                    Return CType(Me(Me.tableprcSchedule_View_MediaPlans_Spots.MPdateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MPdate' in table 'prcSchedule_View_MediaPlans_Spots' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableprcSchedule_View_MediaPlans_Spots.MPdateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property DPtimeslot() As String
            Get
                Try 
                    Return CType(Me(Me.tableprcSchedule_View_MediaPlans_Spots.DPtimeslotColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DPtimeslot' in table 'prcSchedule_View_MediaPlans_Spots' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableprcSchedule_View_MediaPlans_Spots.DPtimeslotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property DPprogramul() As String
            Get
                Try 
                    Return CType(Me(Me.tableprcSchedule_View_MediaPlans_Spots.DPprogramulColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DPprogramul' in table 'prcSchedule_View_MediaPlans_Spots' is"& _ 
                            " DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableprcSchedule_View_MediaPlans_Spots.DPprogramulColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property DPbreak() As String
            Get
                Try 
                    Return CType(Me(Me.tableprcSchedule_View_MediaPlans_Spots.DPbreakColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DPbreak' in table 'prcSchedule_View_MediaPlans_Spots' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableprcSchedule_View_MediaPlans_Spots.DPbreakColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property DPbrhour() As String
            Get
                Try 
                    Return CType(Me(Me.tableprcSchedule_View_MediaPlans_Spots.DPbrhourColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DPbrhour' in table 'prcSchedule_View_MediaPlans_Spots' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableprcSchedule_View_MediaPlans_Spots.DPbrhourColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property cmasrunhe() As String
            Get
                Try 
                    Return CType(Me(Me.tableprcSchedule_View_MediaPlans_Spots.cmasrunheColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'cmasrunhe' in table 'prcSchedule_View_MediaPlans_Spots' is D"& _ 
                            "BNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableprcSchedule_View_MediaPlans_Spots.cmasrunheColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property cm_asrunhe() As Long
            Get
                Try 
                    Return CType(Me(Me.tableprcSchedule_View_MediaPlans_Spots.cm_asrunheColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'cm_asrunhe' in table 'prcSchedule_View_MediaPlans_Spots' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableprcSchedule_View_MediaPlans_Spots.cm_asrunheColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property cmasrunh() As String
            Get
                Try 
                    Return CType(Me(Me.tableprcSchedule_View_MediaPlans_Spots.cmasrunhColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'cmasrunh' in table 'prcSchedule_View_MediaPlans_Spots' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableprcSchedule_View_MediaPlans_Spots.cmasrunhColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property cm_asrunh() As Long
            Get
                Try 
                    Return CType(Me(Me.tableprcSchedule_View_MediaPlans_Spots.cm_asrunhColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'cm_asrunh' in table 'prcSchedule_View_MediaPlans_Spots' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableprcSchedule_View_MediaPlans_Spots.cm_asrunhColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property MPtimeslot() As String
            Get
                Try 
                    Return CType(Me(Me.tableprcSchedule_View_MediaPlans_Spots.MPtimeslotColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MPtimeslot' in table 'prcSchedule_View_MediaPlans_Spots' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableprcSchedule_View_MediaPlans_Spots.MPtimeslotColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property MPprogramul() As String
            Get
                Try 
                    Return CType(Me(Me.tableprcSchedule_View_MediaPlans_Spots.MPprogramulColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MPprogramul' in table 'prcSchedule_View_MediaPlans_Spots' is "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableprcSchedule_View_MediaPlans_Spots.MPprogramulColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property MPbreak() As String
            Get
                Try 
                    Return CType(Me(Me.tableprcSchedule_View_MediaPlans_Spots.MPbreakColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'MPbreak' in table 'prcSchedule_View_MediaPlans_Spots' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableprcSchedule_View_MediaPlans_Spots.MPbreakColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property cm_rtg() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableprcSchedule_View_MediaPlans_Spots.cm_rtgColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'cm_rtg' in table 'prcSchedule_View_MediaPlans_Spots' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableprcSchedule_View_MediaPlans_Spots.cm_rtgColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property cm_grp() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableprcSchedule_View_MediaPlans_Spots.cm_grpColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'cm_grp' in table 'prcSchedule_View_MediaPlans_Spots' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableprcSchedule_View_MediaPlans_Spots.cm_grpColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property cm_rtgest() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableprcSchedule_View_MediaPlans_Spots.cm_rtgestColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'cm_rtgest' in table 'prcSchedule_View_MediaPlans_Spots' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableprcSchedule_View_MediaPlans_Spots.cm_rtgestColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property cm_grpest() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableprcSchedule_View_MediaPlans_Spots.cm_grpestColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'cm_grpest' in table 'prcSchedule_View_MediaPlans_Spots' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableprcSchedule_View_MediaPlans_Spots.cm_grpestColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property cm_notes1() As String
            Get
                Try 
                    Return CType(Me(Me.tableprcSchedule_View_MediaPlans_Spots.cm_notes1Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'cm_notes1' in table 'prcSchedule_View_MediaPlans_Spots' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableprcSchedule_View_MediaPlans_Spots.cm_notes1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property cm_notes2() As String
            Get
                Try 
                    Return CType(Me(Me.tableprcSchedule_View_MediaPlans_Spots.cm_notes2Column),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'cm_notes2' in table 'prcSchedule_View_MediaPlans_Spots' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableprcSchedule_View_MediaPlans_Spots.cm_notes2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property typ_name() As String
            Get
                Try 
                    Return CType(Me(Me.tableprcSchedule_View_MediaPlans_Spots.typ_nameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'typ_name' in table 'prcSchedule_View_MediaPlans_Spots' is DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableprcSchedule_View_MediaPlans_Spots.typ_nameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property typ_short() As String
            Get
                Try 
                    Return CType(Me(Me.tableprcSchedule_View_MediaPlans_Spots.typ_shortColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'typ_short' in table 'prcSchedule_View_MediaPlans_Spots' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableprcSchedule_View_MediaPlans_Spots.typ_shortColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ch_name() As String
            Get
                Try 
                    Return CType(Me(Me.tableprcSchedule_View_MediaPlans_Spots.ch_nameColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ch_name' in table 'prcSchedule_View_MediaPlans_Spots' is DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableprcSchedule_View_MediaPlans_Spots.ch_nameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property DPdate() As Date
            Get
                Try 
                    Return CType(Me(Me.tableprcSchedule_View_MediaPlans_Spots.DPdateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'DPdate' in table 'prcSchedule_View_MediaPlans_Spots' is DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableprcSchedule_View_MediaPlans_Spots.DPdateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ch_ptstart() As Long
            Get
                Try 
                    Return CType(Me(Me.tableprcSchedule_View_MediaPlans_Spots.ch_ptstartColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ch_ptstart' in table 'prcSchedule_View_MediaPlans_Spots' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableprcSchedule_View_MediaPlans_Spots.ch_ptstartColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ch_ptend() As Long
            Get
                Try 
                    Return CType(Me(Me.tableprcSchedule_View_MediaPlans_Spots.ch_ptendColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'ch_ptend' in table 'prcSchedule_View_MediaPlans_Spots' is DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableprcSchedule_View_MediaPlans_Spots.ch_ptendColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property dpb_offair() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableprcSchedule_View_MediaPlans_Spots.dpb_offairColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'dpb_offair' in table 'prcSchedule_View_MediaPlans_Spots' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableprcSchedule_View_MediaPlans_Spots.dpb_offairColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
