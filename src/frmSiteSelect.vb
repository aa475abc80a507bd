' Lists sites in a ListView and lets the user pick one or add a new one, passing results back
' through shared BniLib fields. On load, headers are built and a site-parameters RPC fills a table
' in dsDataSet whose rows become list items. Clicking a row stores its BMXIEN text as the pick and
' closes the form in Edit mode. The Add button sets the pick to "New" and opens a location popup.
' If the popup reports a save and the user confirms, an add RPC is sent and the location's first
' piece becomes the pick.
Option Strict Off
Option Explicit On
Public Class frmSiteSelect

   Private Sub GetSiteParameters(ByVal sSt As String)
      ' The popup only opens for a "New" pick, and its outcome is read back from BniLib.bSaved and
      ' BniLib.sSelectedItemString.
      If BniLib.sSiteParameterPick = "New" Then
         DoPopUpSingleSelect("9999999.06", "Locations", "Locations", "Location Selected", , True, True, True, "SiteParameter", False)
      End If

      If BniLib.bSaved Then
         Dim iRet As DialogResult
         ' The selected string is split on BniLib.R. Piece 2 is shown in the prompt, and piece 1
         ' is sent to AddSite and stored as the pick.
         iRet = MessageBox.Show("Do you wish to Add Site " & GetPiece(BniLib.sSelectedItemString, BniLib.R, 2) & " ?", "Add Site?", MessageBoxButtons.YesNo)
         If iRet = DialogResult.No Then
            Exit Sub
         End If
         AddSite(GetPiece(BniLib.sSelectedItemString, BniLib.R, 1))
         BniLib.sSiteParameterPick = GetPiece(BniLib.sSelectedItemString, BniLib.R, 1)
      End If
   End Sub
   Private Sub frmSiteSelect_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
      LoadHeaders()
      GetSites()
   End Sub
   Private Sub LoadHeaders()

      With Me.lvwSite.Columns
         .Clear()
         ' The width of 0 keeps the id column hidden while its value stays the item text, which
         ' the selection handler reads.
         .Add("BMXIEN", 0, HorizontalAlignment.Left)
         .Add("Site", 200, HorizontalAlignment.Left)
      End With

   End Sub
   Private Sub GetSites()
      Dim dr As DataRow
      Dim dc As DataColumn
      Dim dt As DataTable
      Dim iRows As Integer = 0
      'BNI GET SITE PARAMETERS
      Try
         sRPC = nsbmxadoss("BNI GET SITE PARAMETERS", , , , , "9999999")
         sTablePass = "SiteParametersbmx"
         sOption = "Generic"
         ' The rows are then read from dsDataSet under the name held in sTablePass.
         CheckTable(sTablePass, sOption, "2")
      Catch ex As Exception
         GenericError(ex, sRPC)
         ' After an RPC failure the list is left empty.
         Exit Sub
      End Try

      'Display
      dt = dsDataSet.Tables(sTablePass)
      For Each dr In dt.Rows
         For Each dc In dt.Columns
            ' Reaching BMXIEN creates the row's item, and other columns become subitems of item
            ' iRows. So BMXIEN must come first in the table, or Items(iRows) does not exist yet.
            If dc.ColumnName = "BMXIEN" Then
               Me.lvwSite.Items.Add(dr(dc))
            Else
               Me.lvwSite.Items(iRows).SubItems.Add(dr(dc))
            End If
         Next
         iRows = iRows + 1
      Next
   End Sub

   Private Sub LoadSites(ByVal sTb As String, ByVal lvw As ListView)
      Dim dr As DataRow
      Dim dc As DataColumn
      Dim dt As DataTable
      Dim iRows As Integer = 0
      'Display
      dt = dsDataSet.Tables(sTb)
      For Each dc In dt.Columns
         For Each dr In dt.Rows
            If dc.ColumnName = "BMXIEN" Then
               Me.lvwSite.Items.Add(dr(dc))
            Else
               Me.lvwSite.Items(iRows).SubItems.Add(dr(dc))
            End If
         Next
         iRows = iRows + 1
      Next
   End Sub

   ''' <summary>
   ''' Options are stored in BniLib fields before the popup is shown modally, so this call blocks
   ''' until it closes. A non-empty sTableOver replaces the name from GetTableName.
   ''' </summary>
   Private Sub DoPopUpSingleSelect(ByVal sFileNumber As String, ByVal sPutg As String, ByVal sPutt As String, ByVal sPuts As String, Optional ByVal sField As ListView = Nothing, Optional ByVal bT As Boolean = True, Optional ByVal bO As Boolean = False, Optional ByVal bSit As Boolean = False, Optional ByVal sSit As String = "", Optional ByVal bPre As Boolean = True, Optional ByVal sCn As String = "", Optional ByVal sVl As String = "", Optional ByVal bI As Boolean = False, Optional ByVal bSi As Boolean = False, Optional ByVal bSien As Boolean = False, Optional ByVal sTableOver As String = "", Optional ByVal sIndP As String = "", Optional ByVal bDs As Boolean = False)
      BniLib.bOneOnly = bO
      BniLib.bText = bT
      BniLib.bSelectedItemTable = bSit
      BniLib.bPreLoadTable = bPre
      BniLib.sSelectedItemTable = sSit
      BniLib.sPopUpTableGroupBoxText = sPutg
      BniLib.sPopUpTableTitle = sPutt
      BniLib.sPopUpTableSelectedItems = sPuts
      BniLib.sColumnName = sCn
      BniLib.bDisableSearch = bDs

      BniLib.sTableNameFind = GetTableName(sFileNumber)
      If sTableOver <> "" Then
         BniLib.sTableNameFind = sTableOver
      End If
      Dim NewFrmPopUpPick As New frmPopUpTableSingle
      NewFrmPopUpPick.ShowDialog()
   End Sub

   Private Sub AddSite(ByVal sSis As String)
      Dim sSd As String
      Dim sV As String = ""
      Dim sCn As String = ""
      sSd = "+1,"

      BniLib.DataMode = "Add"
      Try
         sV = BuildUpdateString(sV, 90512.01, ".01", sSis)
         sCn = 90512.01
         ' Mid takes the mode's first letter ("A" for "Add"). Fields are joined by the R, C and P
         ' delimiters, with "+1," as the record reference.
         sRPC = "BNI UPDATE^" & Mid(BniLib.DataMode, 1, 1) & R & sCn & R & R & sSis & C & P & sSd & P & sV
         sOption = "Generic"
         sTablePass = "FileData"
         CheckTable(sTablePass, sOption, "2")

         ' bFormSaved is set only when LookForError finds none, but LoadSiteParameters runs either
         ' way.
         bError = LookForError(sTablePass)
         If bError = False Then bFormSaved = True
         LoadSiteParameters()

      Catch ex As Exception
         Call GenericError(ex, sRPC)
      End Try

   End Sub

   Private Sub lvwSite_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwSite.SelectedIndexChanged
      With Me.lvwSite
         Dim oItem As ListViewItem
         For Each oItem In .Items
            If oItem.Selected Then
               ' The last selected item wins. With no selection the picks are unchanged, yet the
               ' form still closes in Edit mode.
               BniLib.sSiteParameterPick = oItem.Text
               BniLib.sCPHDSiteIEN = oItem.Text
            End If
         Next
      End With
      BniLib.DataMode = "Edit"
      Me.Close()
   End Sub

    Private Sub tsbAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbAdd.Click
        BniLib.sSiteParameterPick = "New"
        GetSiteParameters(BniLib.sSiteParameterPick)
        ' The form closes whether or not a site was added.
        Me.Close()
    End Sub
End Class
