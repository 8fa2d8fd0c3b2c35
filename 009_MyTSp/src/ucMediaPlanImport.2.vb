Partial Public Class ucMediaPlanImport
    Inherits DevExpress.XtraEditors.XtraUserControl

    ''' <summary>
    ''' Builds a new, empty table for imported schedule rows on every call. No primary key, unique
    ''' constraint or autoincrement is set, so "id" accepts duplicates and every column accepts
    ''' DBNull.
    ''' </summary>
    Private Function Init_mDTmediaplan() As DataTable
        Dim DTms As New DataTable
        DTms.Columns.Add(New DataColumn("id", System.Type.GetType("System.Int32")))
        DTms.Columns.Add(New DataColumn("status", System.Type.GetType("System.String")))
        DTms.Columns.Add(New DataColumn("hasissues", System.Type.GetType("System.Boolean")))
        DTms.Columns.Add(New DataColumn("issues", System.Type.GetType("System.String")))
        DTms.Columns.Add(New DataColumn("errors", System.Type.GetType("System.String")))
        ' ToLower stores each column name in lowercase, so any code that matches names
        ' case-sensitively, such as grid field names, must use the lowercase form.
        DTms.Columns.Add(New DataColumn("Date".ToLower, System.Type.GetType("System.DateTime")))
        ' Start and end times stay as text, unlike the DateTime date, so nothing here checks that
        ' they are valid times.
        DTms.Columns.Add(New DataColumn("StartTime".ToLower, System.Type.GetType("System.String")))
        DTms.Columns.Add(New DataColumn("EndTime".ToLower, System.Type.GetType("System.String")))
        DTms.Columns.Add(New DataColumn("Program".ToLower, System.Type.GetType("System.String")))
        DTms.Columns.Add(New DataColumn("SpotName".ToLower, System.Type.GetType("System.String")))
        DTms.Columns.Add(New DataColumn("SpotDuration".ToLower, System.Type.GetType("System.Int32")))
        DTms.Columns.Add(New DataColumn("SpotCode".ToLower, System.Type.GetType("System.String")))
        DTms.Columns.Add(New DataColumn("broadcast_id".ToLower, System.Type.GetType("System.String")))
        DTms.Columns.Add(New DataColumn("SourceID".ToLower, System.Type.GetType("System.String")))
        DTms.Columns.Add(New DataColumn("Notes".ToLower, System.Type.GetType("System.String")))
        DTms.Columns.Add(New DataColumn("BuyingRtg".ToLower, System.Type.GetType("System.Double")))
        DTms.Columns.Add(New DataColumn("BuyingGRP".ToLower, System.Type.GetType("System.Double")))
        DTms.Columns.Add(New DataColumn("Rtg".ToLower, System.Type.GetType("System.Double")))
        DTms.Columns.Add(New DataColumn("TRP".ToLower, System.Type.GetType("System.Double")))
        DTms.Columns.Add(New DataColumn("PositionInBreak".ToLower, System.Type.GetType("System.String")))
        ' These flag columns are Int32, not Boolean like hasissues.
        DTms.Columns.Add(New DataColumn("Tail".ToLower, System.Type.GetType("System.Int32")))
        DTms.Columns.Add(New DataColumn("TailNotes".ToLower, System.Type.GetType("System.String")))
        DTms.Columns.Add(New DataColumn("ChooseBreak".ToLower, System.Type.GetType("System.Int32")))
        DTms.Columns.Add(New DataColumn("SoloSpot".ToLower, System.Type.GetType("System.Int32")))
        DTms.Columns.Add(New DataColumn("SplitScreen".ToLower, System.Type.GetType("System.Int32")))
        DTms.Columns.Add(New DataColumn("GraphicInsertion".ToLower, System.Type.GetType("System.Int32")))
        DTms.Columns.Add(New DataColumn("NonPremiumProg".ToLower, System.Type.GetType("System.Int32")))
        Return DTms
    End Function

    ''' <summary>
    ''' Builds the spot list table. Its columns repeat the names and types of the matching media
    ''' plan columns, without the status, errors or schedule fields.
    ''' </summary>
    Private Function Init_mDTspots() As DataTable
        Dim DTms As New DataTable
        DTms.Columns.Add(New DataColumn("id", System.Type.GetType("System.Int32")))

        DTms.Columns.Add(New DataColumn("hasissues", System.Type.GetType("System.Boolean")))
        DTms.Columns.Add(New DataColumn("issues", System.Type.GetType("System.String")))
        DTms.Columns.Add(New DataColumn("SpotName".ToLower, System.Type.GetType("System.String")))
        DTms.Columns.Add(New DataColumn("SpotDuration".ToLower, System.Type.GetType("System.Int32")))
        DTms.Columns.Add(New DataColumn("SpotCode".ToLower, System.Type.GetType("System.String")))
        DTms.Columns.Add(New DataColumn("broadcast_id".ToLower, System.Type.GetType("System.String")))
        Return DTms
    End Function

End Class
