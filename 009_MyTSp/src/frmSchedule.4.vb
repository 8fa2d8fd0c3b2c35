' Builds the text of a schedule-change e-mail from the replacement tree on the form, along with a
' structured record of the same changes. The single method walks the top-level nodes of
' TreeListReplace. For each node it reads the spot columns into clsScheduleReplace_spot objects
' and groups them into one clsScheduleReplace_item, with a replace list and a replace_with list.
' As it goes, it appends a plain-text and an HTML description of the same spots in the same order.
' All three results come back together in one clsCreateEmailTextResponse.
Imports DevExpress.Utils.Menu
Imports DevExpress.XtraBars
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Views.Grid.ViewInfo
Imports DevExpress.XtraPivotGrid
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraScheduler
Imports DevExpress.XtraTreeList
Imports DevExpress.XtraTreeList.Columns
Imports DevExpress.XtraTreeList.Nodes
Imports MyTSp.DBConnectorMsSQL
Imports MyTSp.DBOperations
Imports MyTSpLibP.Functii
Imports MyTSp.NetOffice.PowerPointApi.Enums
Imports MyTSp.clsClass
Imports MyTSpLib.obiecte

Partial Public Class frmSchedule
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Returns mText (plain text), mHtml (HTML) and mObject (a clsScheduleReplace). The result
    ''' depends only on the current contents of TreeListReplace. Each top-level node carries a Tip
    ''' value. "S" means the node itself is the spot being replaced and its children are the
    ''' replacements. "G" means the spots being replaced sit under the first child and the
    ''' replacements under the second.
    ''' </summary>
    Private Function CreateEmailText_Replace() As clsCreateEmailTextResponse

        ' Both strings are set to "" up front, so a caller gets empty text rather than Nothing
        ' when the tree has no nodes.
        Dim oReturn As New clsCreateEmailTextResponse
        oReturn.mHtml = ""
        oReturn.mText = ""


        ' Whole-document accumulators. Each node's text is built separately in mText and mHtmlText
        ' and appended here at the end of the loop pass.
        Dim mHtml As String = ""
        Dim mPlainText As String = ""

        Dim oReplace As New clsScheduleReplace
        Dim oReplaceItem As New clsScheduleReplace_item
        ' Declared as Object, so the property assignments made through it below are resolved at
        ' run time rather than checked at compile time.
        Dim oReplaceSpot As Object = New clsScheduleReplace_spot

        Dim mText As String
        Dim objGrNode As TreeListNode
        Dim objNode As TreeListNode

        Dim mHtmlText As String = ""


        mPlainText = ""
        mHtml = ""

        ' One pass per top-level node; child nodes are reached only through the branches below.
        For Each objGrNode In Me.TreeListReplace.Nodes

            ' These per-node buffers are cleared each pass. A node whose Tip is neither "S" nor
            ' "G" therefore adds nothing to the plain or HTML text.
            mText = ""
            mHtmlText = ""

            If objGrNode.Item("Tip") = "S" Then

                ' For a single spot, the top-level node is both the group and the spot being
                ' replaced, so its own columns are read.
                objNode = objGrNode

                ' A fresh item and spot per node keep earlier nodes' lists untouched once they
                ' have been added to oReplace.
                oReplaceItem = New clsScheduleReplace_item
                oReplaceSpot = New clsScheduleReplace_spot



                ' Double quotes in the name fields are swapped for the marker *ghi* only in the
                ' structured object. The e-mail text below uses the raw column values.
                oReplaceSpot.MPspname = objNode.Item("MPspname").ToString.Replace("""", "*ghi*")
                oReplaceSpot.MPsplg = objNode.Item("MPsplg")
                oReplaceSpot.as_code = Functii.IsNull(objNode.Item("as_code"), "")
                oReplaceSpot.as_TVDID = Functii.IsNull(objNode.Item("as_TVDID"), "")
                oReplaceSpot.broadcast_id = Functii.IsNull(objNode.Item("broadcast_id"), "")




                oReplaceSpot.DPbreak = Functii.IsNull(objNode.Item("DPbreak"), "")
                oReplaceSpot.DPbrhour = Functii.IsNull(objNode.Item("DPbrhour"), "")
                oReplaceSpot.DPprogramul = Functii.IsNull(objNode.Item("DPprogramul"), "").ToString.Replace("""", "*ghi*")
                oReplaceSpot.DPtimeslot = Functii.IsNull(objNode.Item("DPtimeslot"), "")
                oReplaceSpot.Timeslot = Functii.IsNull(objNode.Item("Timeslot"), "")
                oReplaceSpot.Timeband = Functii.IsNull(objNode.Item("Timeband"), "")
                oReplaceSpot.cm_ct_nr = Functii.IsNull(objNode.Item("cm_ct_nr"), 0)
                oReplaceSpot.pr_name = Functii.IsNull(objNode.Item("pr_name"), "").ToString.Replace("""", "*ghi*")
                oReplaceSpot.cl_name = Functii.IsNull(objNode.Item("cl_name"), "").ToString.Replace("""", "*ghi*")
                oReplaceSpot.cm_ID = Functii.IsNull(objNode.Item("cm_ID"), "")
                oReplaceSpot.cm_ct_nr = Functii.IsNull(objNode.Item("cm_ct_nr"), 0)

                ' The single original spot goes into the replace list; its replacements go into
                ' replace_with further down.
                oReplaceItem.replace.Add(oReplaceSpot)

                mText = mText & "Spotul: "
                mText = mText & vbCrLf
                ' Placeholder {4} (broadcast_id) is printed last, and optional parts appear only
                ' when Functii.IsNull does not yield "". Example: name Promo, length 30, as_code
                ' A1, empty as_TVDID and broadcast_id, break B2, hour 20:15, programme Stiri,
                ' timeslot 20-21, pr_name P, cl_name C gives " - Promo 30 (A1) - B2 20:15 - Stiri
                ' [20-21] - P - C " with a trailing space.
                mText = mText & String.Format(" - {0} {1}{2}{3} -{5}{6} - {7} [{8}] - {9} - {10} {4}", objNode.Item("MPspname"), objNode.Item("MPsplg"), IIf(Functii.IsNull(objNode.Item("as_code"), "") <> "", String.Format(" ({0})", objNode.Item("as_code")), ""), IIf(Functii.IsNull(objNode.Item("as_TVDID"), "") <> "", String.Format(" ({0})", objNode.Item("as_TVDID")), ""), IIf(Functii.IsNull(objNode.Item("broadcast_id"), "") <> "", String.Format(" ({0})", objNode.Item("broadcast_id")), ""), IIf(Functii.IsNull(objNode.Item("DPbreak"), "") <> "", String.Format(" {0}", objNode.Item("DPbreak")), ""), IIf(Functii.IsNull(objNode.Item("DPbrhour"), "") <> "", String.Format(" {0}", objNode.Item("DPbrhour")), ""), objNode.Item("DPprogramul"), objNode.Item("DPtimeslot"), objNode.Item("pr_name"), objNode.Item("cl_name"))
                mText = mText & vbCrLf

                mHtmlText = mHtmlText & "<br/>"
                ' Plain assignment, not an append, so this heading becomes the start of the node's
                ' HTML.
                mHtmlText = "<div><span style=""background-color:rgb(255, 224, 192);""><strong>Spotul:</strong></span></div> "
                mHtmlText = mHtmlText & "<br/>"
                ' Same placeholder order as the plain-text line. Only name, length, as_code and
                ' as_TVDID sit inside the bold highlighted span; the rest follows as normal text.
                mHtmlText = mHtmlText & String.Format("<div> - <span style=""background-color:rgb(255, 224, 192);""><strong>{0} {1}{2}{3}</strong></span> -{5}{6} - {7} [{8}] - {9} - {10} {4}</div>", objNode.Item("MPspname"), objNode.Item("MPsplg"), IIf(Functii.IsNull(objNode.Item("as_code"), "") <> "", String.Format(" ({0})", objNode.Item("as_code")), ""), IIf(Functii.IsNull(objNode.Item("as_TVDID"), "") <> "", String.Format(" ({0})", objNode.Item("as_TVDID")), ""), IIf(Functii.IsNull(objNode.Item("broadcast_id"), "") <> "", String.Format(" ({0})", objNode.Item("broadcast_id")), ""), IIf(Functii.IsNull(objNode.Item("DPbreak"), "") <> "", String.Format(" {0}", objNode.Item("DPbreak")), ""), IIf(Functii.IsNull(objNode.Item("DPbrhour"), "") <> "", String.Format(" {0}", objNode.Item("DPbrhour")), ""), objNode.Item("DPprogramul"), objNode.Item("DPtimeslot"), objNode.Item("pr_name"), objNode.Item("cl_name"))
                mHtmlText = mHtmlText & "<br/>"

                ' Heading that separates the original spot from the list of spots that replace it.
                mText = mText & "...se inlocuieste cu: "
                mText = mText & vbCrLf

                mHtmlText = mHtmlText & "<div><span style=""background-color:rgb(255, 255, 192);""><strong>...se inlocuieste cu:</strong></span></div> "
                mHtmlText = mHtmlText & "<br/>"

                ' Every direct child of an "S" node is treated as a replacement spot, in tree
                ' order.
                For Each objRep As TreeListNode In objGrNode.Nodes

                    ' A new object per child is required. Reusing one instance would add the same
                    ' reference to replace_with several times, leaving every entry with the last
                    ' child's values.
                    oReplaceSpot = New clsScheduleReplace_spot

                    oReplaceSpot.MPspname = objRep.Item("MPspname").ToString.Replace("""", "*ghi*")
                    oReplaceSpot.MPsplg = objRep.Item("MPsplg")
                    oReplaceSpot.as_code = Functii.IsNull(objRep.Item("as_code"), "")
                    oReplaceSpot.as_TVDID = Functii.IsNull(objRep.Item("as_TVDID"), "")
                    oReplaceSpot.broadcast_id = Functii.IsNull(objRep.Item("broadcast_id"), "")

                    oReplaceSpot.DPbreak = Functii.IsNull(objRep.Item("DPbreak"), "")
                    oReplaceSpot.DPbrhour = Functii.IsNull(objRep.Item("DPbrhour"), "")
                    oReplaceSpot.DPprogramul = Functii.IsNull(objRep.Item("DPprogramul"), "").ToString.Replace("""", "*ghi*")
                    oReplaceSpot.DPtimeslot = Functii.IsNull(objRep.Item("DPtimeslot"), "")
                    oReplaceSpot.Timeslot = Functii.IsNull(objRep.Item("Timeslot"), "")
                    oReplaceSpot.Timeband = Functii.IsNull(objRep.Item("Timeband"), "")
                    oReplaceSpot.cm_ct_nr = Functii.IsNull(objRep.Item("cm_ct_nr"), 0)
                    oReplaceSpot.pr_name = Functii.IsNull(objRep.Item("pr_name"), "").ToString.Replace("""", "*ghi*")
                    oReplaceSpot.cl_name = Functii.IsNull(objRep.Item("cl_name"), "").ToString.Replace("""", "*ghi*")
                    oReplaceSpot.cm_ID = Functii.IsNull(objRep.Item("cm_ID"), "")
                    oReplaceSpot.cm_ct_nr = Functii.IsNull(objRep.Item("cm_ct_nr"), 0)

                    ' Replacements accumulate in replace_with, in the same order they are written
                    ' to the text.
                    oReplaceItem.replace_with.Add(oReplaceSpot)

                    ' Unlike the original-spot line, this format has no leading space, so
                    ' replacement lines start directly with "- ".
                    mText = mText & String.Format("- {0} {1}{2}{3} -{5}{6} - {7} [{8}] - {9} - {10} {4}", objRep.Item("MPspname"), objRep.Item("MPsplg"), IIf(Functii.IsNull(objRep.Item("as_code"), "") <> "", String.Format(" ({0})", objRep.Item("as_code")), ""), IIf(Functii.IsNull(objRep.Item("as_TVDID"), "") <> "", String.Format(" ({0})", objRep.Item("as_TVDID")), ""), IIf(Functii.IsNull(objRep.Item("broadcast_id"), "") <> "", String.Format(" ({0})", objRep.Item("broadcast_id")), ""), IIf(Functii.IsNull(objRep.Item("DPbreak"), "") <> "", String.Format(" {0}", objRep.Item("DPbreak")), ""), IIf(Functii.IsNull(objRep.Item("DPbrhour"), "") <> "", String.Format(" {0}", objRep.Item("DPbrhour")), ""), objRep.Item("DPprogramul"), objRep.Item("DPtimeslot"), objRep.Item("pr_name"), objRep.Item("cl_name"))
                    mText = mText & vbCrLf
                    mHtmlText = mHtmlText & String.Format("<div> - <span style=""background-color:rgb(255, 255, 192);""><strong>{0} {1}{2}{3}</strong></span> -{5}{6} - {7} [{8}] - {9} - {10} {4}</div>", objRep.Item("MPspname"), objRep.Item("MPsplg"), IIf(Functii.IsNull(objRep.Item("as_code"), "") <> "", String.Format(" ({0})", objRep.Item("as_code")), ""), IIf(Functii.IsNull(objRep.Item("as_TVDID"), "") <> "", String.Format(" ({0})", objRep.Item("as_TVDID")), ""), IIf(Functii.IsNull(objRep.Item("broadcast_id"), "") <> "", String.Format(" ({0})", objRep.Item("broadcast_id")), ""), IIf(Functii.IsNull(objRep.Item("DPbreak"), "") <> "", String.Format(" {0}", objRep.Item("DPbreak")), ""), IIf(Functii.IsNull(objRep.Item("DPbrhour"), "") <> "", String.Format(" {0}", objRep.Item("DPbrhour")), ""), objRep.Item("DPprogramul"), objRep.Item("DPtimeslot"), objRep.Item("pr_name"), objRep.Item("cl_name"))
                Next
                ' Blank line and break after the last replacement separate this node's block from
                ' the next one in the e-mail.
                mText = mText & vbCrLf
                mHtmlText = mHtmlText & "<br/>"

            ElseIf objGrNode.Item("Tip") = "G" Then
                ' Group case. One item collects several originals and several replacements rather
                ' than a one-to-one swap.
                oReplaceItem = New clsScheduleReplace_item
                ' Assignment resets the buffer to the plural heading for a group of spots.
                mText = "Spoturile: "
                mText = mText & vbCrLf
                mHtmlText = mHtmlText & "<br/>"
                mHtmlText = "<div><span style=""background-color:rgb(255, 224, 192);""><strong>Spoturile:</strong></span></div> "
                mHtmlText = mHtmlText & "<br/>"
                ' Nodes(0) must exist and hold the spots being replaced. A group node with no
                ' children makes this index throw.
                For Each objNode In objGrNode.Nodes(0).Nodes

                    oReplaceSpot = New clsScheduleReplace_spot

                    oReplaceSpot.MPspname = objNode.Item("MPspname").ToString.Replace("""", "*ghi*")
                    oReplaceSpot.MPsplg = objNode.Item("MPsplg")
                    oReplaceSpot.as_code = Functii.IsNull(objNode.Item("as_code"), "")
                    oReplaceSpot.as_TVDID = Functii.IsNull(objNode.Item("as_TVDID"), "")
                    oReplaceSpot.broadcast_id = Functii.IsNull(objNode.Item("broadcast_id"), "")

                    oReplaceSpot.DPbreak = Functii.IsNull(objNode.Item("DPbreak"), "")
                    oReplaceSpot.DPbrhour = Functii.IsNull(objNode.Item("DPbrhour"), "")
                    oReplaceSpot.DPprogramul = Functii.IsNull(objNode.Item("DPprogramul"), "").ToString.Replace("""", "*ghi*")
                    oReplaceSpot.DPtimeslot = Functii.IsNull(objNode.Item("DPtimeslot"), "")
                    oReplaceSpot.Timeslot = Functii.IsNull(objNode.Item("Timeslot"), "")
                    oReplaceSpot.Timeband = Functii.IsNull(objNode.Item("Timeband"), "")
                    oReplaceSpot.cm_ct_nr = Functii.IsNull(objNode.Item("cm_ct_nr"), 0)
                    oReplaceSpot.pr_name = Functii.IsNull(objNode.Item("pr_name"), "").ToString.Replace("""", "*ghi*")
                    oReplaceSpot.cl_name = Functii.IsNull(objNode.Item("cl_name"), "").ToString.Replace("""", "*ghi*")
                    oReplaceSpot.cm_ID = Functii.IsNull(objNode.Item("cm_ID"), "")
                    oReplaceSpot.cm_ct_nr = Functii.IsNull(objNode.Item("cm_ct_nr"), 0)

                    ' Every grandchild under the first child is added to the same item's replace
                    ' list.
                    oReplaceItem.replace.Add(oReplaceSpot)


                    ' Same layout and placeholder order as the single-spot line, including the
                    ' leading space and broadcast_id at the end.
                    mText = mText & String.Format(" - {0} {1}{2}{3} -{5}{6} - {7} [{8}] - {9} - {10} {4}", objNode.Item("MPspname"), objNode.Item("MPsplg"), IIf(Functii.IsNull(objNode.Item("as_code"), "") <> "", String.Format(" ({0})", objNode.Item("as_code")), ""), IIf(Functii.IsNull(objNode.Item("as_TVDID"), "") <> "", String.Format(" ({0})", objNode.Item("as_TVDID")), ""), IIf(Functii.IsNull(objNode.Item("broadcast_id"), "") <> "", String.Format(" ({0})", objNode.Item("broadcast_id")), ""), IIf(Functii.IsNull(objNode.Item("DPbreak"), "") <> "", String.Format(" {0}", objNode.Item("DPbreak")), ""), IIf(Functii.IsNull(objNode.Item("DPbrhour"), "") <> "", String.Format(" {0}", objNode.Item("DPbrhour")), ""), objNode.Item("DPprogramul"), objNode.Item("DPtimeslot"), objNode.Item("pr_name"), objNode.Item("cl_name"))
                    mText = mText & vbCrLf
                    mHtmlText = mHtmlText & String.Format("<div> - <span style=""background-color:rgb(255, 224, 192);""><strong>{0} {1}{2}{3}</strong></span> -{5}{6} - {7} [{8}] - {9} - {10} {4}</div>", objNode.Item("MPspname"), objNode.Item("MPsplg"), IIf(Functii.IsNull(objNode.Item("as_code"), "") <> "", String.Format(" ({0})", objNode.Item("as_code")), ""), IIf(Functii.IsNull(objNode.Item("as_TVDID"), "") <> "", String.Format(" ({0})", objNode.Item("as_TVDID")), ""), IIf(Functii.IsNull(objNode.Item("broadcast_id"), "") <> "", String.Format(" ({0})", objNode.Item("broadcast_id")), ""), IIf(Functii.IsNull(objNode.Item("DPbreak"), "") <> "", String.Format(" {0}", objNode.Item("DPbreak")), ""), IIf(Functii.IsNull(objNode.Item("DPbrhour"), "") <> "", String.Format(" {0}", objNode.Item("DPbrhour")), ""), objNode.Item("DPprogramul"), objNode.Item("DPtimeslot"), objNode.Item("pr_name"), objNode.Item("cl_name"))

                Next
                ' Ends the list of originals before the heading that introduces the replacements.
                mText = mText & vbCrLf
                mHtmlText = mHtmlText & "<br/>"

                ' Plural form of the "replaced with" heading, matching the plural group heading
                ' above.
                mText = mText & "...se inlocuiesc cu: "
                mText = mText & vbCrLf
                mHtmlText = mHtmlText & "<div><span style=""background-color:rgb(255, 255, 192);""><strong>...se inlocuiesc cu:</strong></span></div> "
                mHtmlText = mHtmlText & "<br/>"

                ' Nodes(1) must exist and hold the replacement spots. A group node with only one
                ' child makes this index throw.
                For Each objRep As TreeListNode In objGrNode.Nodes(1).Nodes

                    ' Fresh instance per replacement, for the same reason as in the single-spot
                    ' branch.
                    oReplaceSpot = New clsScheduleReplace_spot

                    oReplaceSpot.MPspname = objRep.Item("MPspname").ToString.Replace("""", "*ghi*")
                    oReplaceSpot.MPsplg = objRep.Item("MPsplg")
                    oReplaceSpot.as_code = Functii.IsNull(objRep.Item("as_code"), "")
                    oReplaceSpot.as_TVDID = Functii.IsNull(objRep.Item("as_TVDID"), "")
                    oReplaceSpot.broadcast_id = Functii.IsNull(objRep.Item("broadcast_id"), "")

                    oReplaceSpot.DPbreak = Functii.IsNull(objRep.Item("DPbreak"), "")
                    oReplaceSpot.DPbrhour = Functii.IsNull(objRep.Item("DPbrhour"), "")
                    oReplaceSpot.DPprogramul = Functii.IsNull(objRep.Item("DPprogramul"), "").ToString.Replace("""", "*ghi*")
                    oReplaceSpot.DPtimeslot = Functii.IsNull(objRep.Item("DPtimeslot"), "")
                    oReplaceSpot.Timeslot = Functii.IsNull(objRep.Item("Timeslot"), "")
                    oReplaceSpot.Timeband = Functii.IsNull(objRep.Item("Timeband"), "")
                    oReplaceSpot.cm_ct_nr = Functii.IsNull(objRep.Item("cm_ct_nr"), 0)
                    oReplaceSpot.pr_name = Functii.IsNull(objRep.Item("pr_name"), "").ToString.Replace("""", "*ghi*")
                    oReplaceSpot.cl_name = Functii.IsNull(objRep.Item("cl_name"), "").ToString.Replace("""", "*ghi*")
                    oReplaceSpot.cm_ID = Functii.IsNull(objRep.Item("cm_ID"), "")
                    oReplaceSpot.cm_ct_nr = Functii.IsNull(objRep.Item("cm_ct_nr"), 0)

                    ' Group replacements go into the same item as the originals collected above,
                    ' so one item describes the whole group swap.
                    oReplaceItem.replace_with.Add(oReplaceSpot)


                    ' Replacement lines in a group also start with "- " and no leading space, the
                    ' same as in the single-spot case.
                    mText = mText & String.Format("- {0} {1}{2}{3} -{5}{6} - {7} [{8}] - {9} - {10} {4}", objRep.Item("MPspname"), objRep.Item("MPsplg"), IIf(Functii.IsNull(objRep.Item("as_code"), "") <> "", String.Format(" ({0})", objRep.Item("as_code")), ""), IIf(Functii.IsNull(objRep.Item("as_TVDID"), "") <> "", String.Format(" ({0})", objRep.Item("as_TVDID")), ""), IIf(Functii.IsNull(objRep.Item("broadcast_id"), "") <> "", String.Format(" ({0})", objRep.Item("broadcast_id")), ""), IIf(Functii.IsNull(objRep.Item("DPbreak"), "") <> "", String.Format(" {0}", objRep.Item("DPbreak")), ""), IIf(Functii.IsNull(objRep.Item("DPbrhour"), "") <> "", String.Format(" {0}", objRep.Item("DPbrhour")), ""), objRep.Item("DPprogramul"), objRep.Item("DPtimeslot"), objRep.Item("pr_name"), objRep.Item("cl_name"))
                    mText = mText & vbCrLf
                    mHtmlText = mHtmlText & String.Format("<div> - <span style=""background-color:rgb(255, 255, 192);""><strong>{0} {1}{2}{3}</strong></span> -{5}{6} - {7} [{8}] - {9} - {10} {4}</div>", objRep.Item("MPspname"), objRep.Item("MPsplg"), IIf(Functii.IsNull(objRep.Item("as_code"), "") <> "", String.Format(" ({0})", objRep.Item("as_code")), ""), IIf(Functii.IsNull(objRep.Item("as_TVDID"), "") <> "", String.Format(" ({0})", objRep.Item("as_TVDID")), ""), IIf(Functii.IsNull(objRep.Item("broadcast_id"), "") <> "", String.Format(" ({0})", objRep.Item("broadcast_id")), ""), IIf(Functii.IsNull(objRep.Item("DPbreak"), "") <> "", String.Format(" {0}", objRep.Item("DPbreak")), ""), IIf(Functii.IsNull(objRep.Item("DPbrhour"), "") <> "", String.Format(" {0}", objRep.Item("DPbrhour")), ""), objRep.Item("DPprogramul"), objRep.Item("DPtimeslot"), objRep.Item("pr_name"), objRep.Item("cl_name"))
                Next
                ' Trailing blank line and break close the group's block, as in the single-spot
                ' branch.
                mText = mText & vbCrLf
                mHtmlText = mHtmlText & "<br/>"

            End If

            ' The node's text is appended only after the whole node is built, so nodes appear in
            ' the e-mail in tree order.
            mPlainText = mPlainText & mText
            mHtml = mHtml & mHtmlText

            ' Runs for every top-level node, so replace_items gets one entry per pass, in the same
            ' order as the text blocks.
            oReplace.replace_items.Add(oReplaceItem)

        Next

        ' The "INLOCUIRI:" header plus a line break is added only when at least one node produced
        ' text. An empty tree returns "".
        If mPlainText <> "" Then
            oReturn.mText = String.Format("INLOCUIRI:{0}{1}", vbCrLf, mPlainText)
        Else
            oReturn.mText = mPlainText
        End If

        ' The HTML header is added under the same condition. The {0} slot is filled with "", so
        ' the header paragraph is followed directly by the node blocks.
        If mHtml <> "" Then
            oReturn.mHtml = String.Format("<p><strong>INLOCUIRI:</strong></p>{0}{1}", "", mHtml)
        Else
            oReturn.mHtml = mHtml
        End If

        ' The structured record travels with the text, so a caller can act on the same spots that
        ' the e-mail describes.
        oReturn.mObject = oReplace


        Return oReturn

    End Function

End Class
