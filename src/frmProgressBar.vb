''' <summary>
''' Shows a status line and a progress bar while lookup tables are pulled into the shared dataset
''' dsDataSet through clsRPMSData.LoadADOTable. LoadTables reads the shared sOption string to choose
''' which requests to send and which table names to pass with them. Before and after each request it
''' calls UpdateInterval, which names the current step in the status text and advances the bar.
''' Callers set sOption first, and for some options also sTaxonomyFile, sTaxonomyName, sRPC,
''' sTablePass or sBMXADOSSCall. The Load handler closes the form, and nothing in the form's own
''' events calls LoadTables, so a caller has to invoke it directly.
''' </summary>
Public Class frmProgressBar
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Dispatches on sOption through an If/ElseIf chain of string comparisons. A value that matches
    ''' no branch sends no request, leaves the bar where it is and does not close the form. Each
    ''' branch wraps all its requests in one Try, so an exception from any request or progress
    ''' update skips the rest of that branch. The bar's Value is never reset here, so a second call
    ''' on the same instance keeps adding to the progress already shown.
    ''' </summary>
    Public Sub LoadTables()
        If sOption = "Problem List" Then
            Try
                UpdateInterval("ICD Codes", "50")
                ' The request joins a literal prefix, two copies of P and a fixed name. The result
                ' is passed with dsDataSet under the table name Povs, not a name matching the
                ' option text.
                clsRPMSData.LoadADOTable(("BNI GET TAXONOMY^" & P & P & "SURVEILLANCE DIABETES"), dsDataSet, "Povs")
                ' The two steps of 50, one before the request and one after, add up to 100. Every
                ' single-request branch below uses the same total.
                UpdateInterval("Load Complete", "50")
            Catch ex As Exception
                ' The message combines sOption with ex.Message, e.g. "Error loading Problem List
                ' table, error: ...". This branch does not close the form, unlike the All...
                ' branches further down.
                MessageBox.Show("Error loading " & sOption & " table, error: " & ex.Message, "Error", MessageBoxButtons.OK)
            End Try
        ElseIf sOption = "Startup" Then
            Try
                UpdateInterval("Files", "50")
                ' The request here is a fixed literal passed unchanged, and the Files table name
                ' is chosen separately from the request text.
                clsRPMSData.LoadADOTable("BMX ADO SS^FILEMAN FILES^^~~~100000~~~~~", dsDataSet, "Files")
                UpdateInterval("Load Complete", "50")
                ' Startup advances four times by 50 across two requests, 200 in total. PerformStep
                ' stops at the bar's Maximum, so any progress past it is not shown.
                UpdateInterval("CPHD Files", "50")
                ' The request sent here is whatever clsRPMSFunction.nsbmxadoss returns from these
                ' arguments, not a literal string.
                clsRPMSData.LoadADOTable(clsRPMSFunction.nsbmxadoss("BNI GEN RET ITEMS", "", "", "", "", 99999999, "", "", "", "", ""), dsDataSet, "GenRet")
                UpdateInterval("Load Complete", "50")
            Catch ex As Exception
                MessageBox.Show("Error loading " & sOption & " table, error: " & ex.Message, "Error", MessageBoxButtons.OK)
            End Try
        ElseIf sOption = "Education" Then
            Try
                UpdateInterval("Education Topics", "50")
                clsRPMSData.LoadADOTable("BNI GET DM EDU TOPICS", dsDataSet, "Edu")
                UpdateInterval("Load Complete", "50")
            Catch ex As Exception
                MessageBox.Show("Error loading " & sOption & " table, error: " & ex.Message, "Error", MessageBoxButtons.OK)
            End Try
        ElseIf sOption = "Lab" Then
            Try
                UpdateInterval("Lab Tests", "50")
                ' The Lab and Medications branches build their request the same way: a prefix
                ' naming the item kind, then P, then sPackageNameSpace. Both therefore depend on
                ' sPackageNameSpace being set before the call.
                clsRPMSData.LoadADOTable(("BNI GET TAXONOMY^LAB" & P & sPackageNameSpace), dsDataSet, "Lab")
                UpdateInterval("Load Complete", "50")
            Catch ex As Exception
                MessageBox.Show("Error loading " & sOption & " table, error: " & ex.Message, "Error", MessageBoxButtons.OK)
            End Try
        ElseIf sOption = "Health Factor" Then
            Try
                ' The steps in this branch are 10, 10, 10, 10, 20, 20 and 20, which add to 100
                ' over six requests. The closing Load Complete step supplies the last 20, so the
                ' bar reaches its total only after the final request succeeds.
                UpdateInterval("TB Health Factors", "10")
                clsRPMSData.LoadADOTable("BNI GET ALL TB HF", dsDataSet, "TbHf")
                ' If one request fails, for example this TU request, the Catch runs at once. TuHf,
                ' GluHf and every later table in the branch are then not requested during this
                ' call.
                UpdateInterval("TU Health Factors", "10")
                clsRPMSData.LoadADOTable("BNI GET ALL TU HF", dsDataSet, "TuHf")
                UpdateInterval("GLU Health Factors", "10")
                clsRPMSData.LoadADOTable("BNI GET ALL GLU HF", dsDataSet, "GluHf")
                UpdateInterval("BAR Health Factors", "10")
                clsRPMSData.LoadADOTable("BNI GET ALL BAR HF", dsDataSet, "BarHf")
                UpdateInterval("READ Health Factors", "20")
                clsRPMSData.LoadADOTable("BNI GET ALL READ HF", dsDataSet, "ReadHf")
                UpdateInterval("LEARN Health Factors", "20")
                clsRPMSData.LoadADOTable("BNI GET ALL LRN HF", dsDataSet, "LrnHf")
                UpdateInterval("Load Complete", "20")
            Catch ex As Exception
                MessageBox.Show("Error loading " & sOption & " table, error: " & ex.Message, "Error", MessageBoxButtons.OK)
            End Try
        ElseIf sOption = "Medications" Then
            Try
                UpdateInterval("Drugs", "50")
                clsRPMSData.LoadADOTable(("BNI GET TAXONOMY^MED" & P & sPackageNameSpace), dsDataSet, "Meds")
                UpdateInterval("Load Complete", "50")
            Catch ex As Exception
                MessageBox.Show("Error loading " & sOption & " table, error: " & ex.Message, "Error", MessageBoxButtons.OK)
            End Try
        ElseIf sOption = "Immunizations" Then
            Try
                ' Five steps of 20 add to 100: one before each of the four requests and one
                ' closing step.
                UpdateInterval("Immunizations", "20")
                clsRPMSData.LoadADOTable("BNI GET ALL IMMUNIZATIONS", dsDataSet, "Imm")
                UpdateInterval("FLU Immunizations", "20")
                clsRPMSData.LoadADOTable("BNI GET ALL FLU IMMUNIZATIONS", dsDataSet, "Flu")
                UpdateInterval("TD Immunizations", "20")
                clsRPMSData.LoadADOTable("BNI GET ALL TD IMMUNIZATIONS", dsDataSet, "Td")
                UpdateInterval("PNU Immunizations", "20")
                clsRPMSData.LoadADOTable("BNI GET ALL PNU IMMUNIZATIONS", dsDataSet, "Pnu")
                UpdateInterval("Load Complete", "20")
            Catch ex As Exception
                MessageBox.Show("Error loading " & sOption & " table, error: " & ex.Message, "Error", MessageBoxButtons.OK)
            End Try
        ElseIf sOption = "Refusal" Then
            Try
                ' Five steps of 10 and two of 20 add to 90, so this branch ends 10 below the 100
                ' reached by the 50 + 50 branches.
                UpdateInterval("Diagnostic Procedure Result", "10")
                clsRPMSData.LoadADOTable("BNI GET ALL DXP", dsDataSet, "Dxp")
                UpdateInterval("Exams", "10")
                clsRPMSData.LoadADOTable("BNI GET ALL EXAMS", dsDataSet, "Exam")
                UpdateInterval("Radiology Procedures", "10")
                clsRPMSData.LoadADOTable("BNI GET ALL RAD PROC", dsDataSet, "Rad")
                UpdateInterval("Measurement Types", "10")
                clsRPMSData.LoadADOTable("BNI GET ALL MEAS", dsDataSet, "Meas")
                UpdateInterval("Skin Tests", "10")
                clsRPMSData.LoadADOTable("BNI GET ALL SKIN TESTS", dsDataSet, "Skt")
                UpdateInterval("Refusal Types", "20")
                clsRPMSData.LoadADOTable("BNI GET ALL REFUSAL TYPE", dsDataSet, "Refusal")
                UpdateInterval("Load Complete", "20")
            Catch ex As Exception
                MessageBox.Show("Error loading " & sOption & " table, error: " & ex.Message, "Error", MessageBoxButtons.OK)
            End Try
        ElseIf sOption = "Taxonomy" Then
            Try
                UpdateInterval("Available Taxonomies", "50")
                ' This branch joins the prefix and sPackageNameSpace with a literal caret rather
                ' than with P.
                clsRPMSData.LoadADOTable("BNI GET AVAILABLE TAXONOMIES" & "^" & sPackageNameSpace, dsDataSet, "Tax")
                UpdateInterval("Load Complete", "50")
            Catch ex As Exception
                MessageBox.Show("Error loading " & sOption & " table, error: " & ex.Message, "Error", MessageBoxButtons.OK)
            End Try
        ElseIf sOption = "All Taxonomy" Then
            Try
                UpdateInterval("All Taxonomies", "50")
                clsRPMSData.LoadADOTable("BNI GET ALL TAXONOMIES", dsDataSet, "AllTax")
                UpdateInterval("Load Complete", "50")
            Catch ex As Exception
                MessageBox.Show("Error loading " & sOption & " table, error: " & ex.Message, "Error", MessageBoxButtons.OK)
            End Try
            ' Close sits after End Try, so the form closes whether the load succeeded or the error
            ' box was shown. The same order holds in every branch from here down to AllCom.
            Close()
        ElseIf sOption = "AllMed" Then
            Try
                UpdateInterval("All Medications", "50")
                clsRPMSData.LoadADOTable("BNI GET ALL DRUGS", dsDataSet, "AllMed")
                UpdateInterval("Load Complete", "50")
            Catch ex As Exception
                MessageBox.Show("Error loading " & sOption & " table, error: " & ex.Message, "Error", MessageBoxButtons.OK)
            End Try
            Close()
        ElseIf sOption = "AllLab" Then
            Try
                UpdateInterval("All Labs", "50")
                clsRPMSData.LoadADOTable("BNI GET ALL LAB TESTS", dsDataSet, "AllLab")
                UpdateInterval("Load Complete", "50")
            Catch ex As Exception
                MessageBox.Show("Error loading " & sOption & " table, error: " & ex.Message, "Error", MessageBoxButtons.OK)
            End Try
            Close()
        ElseIf sOption = "AllDxp" Then
            Try
                UpdateInterval("All Diagnostic Procedure Codes", "50")
                ' This sends the same request as the Dxp load in the Refusal branch but passes the
                ' table name AllDxp instead of Dxp.
                clsRPMSData.LoadADOTable("BNI GET ALL DXP", dsDataSet, "AllDxp")
                UpdateInterval("Load Complete", "50")
            Catch ex As Exception
                MessageBox.Show("Error loading " & sOption & " table, error: " & ex.Message, "Error", MessageBoxButtons.OK)
            End Try
            Close()
        ElseIf sOption = "AllExam" Then
            Try
                UpdateInterval("All Exams", "50")
                clsRPMSData.LoadADOTable("BNI GET ALL EXAMS", dsDataSet, "AllExam")
                UpdateInterval("Load Complete", "50")
            Catch ex As Exception
                MessageBox.Show("Error loading " & sOption & " table, error: " & ex.Message, "Error", MessageBoxButtons.OK)
            End Try
            Close()
        ElseIf sOption = "AllRad" Then
            Try
                UpdateInterval("All Radiology Exams", "50")
                clsRPMSData.LoadADOTable("BNI GET ALL RAD PROC", dsDataSet, "AllRad")
                UpdateInterval("Load Complete", "50")
            Catch ex As Exception
                MessageBox.Show("Error loading " & sOption & " table, error: " & ex.Message, "Error", MessageBoxButtons.OK)
            End Try
            Close()
        ElseIf sOption = "AllMsr" Then
            Try
                UpdateInterval("All Measurement Types", "50")
                ' This repeats the Meas request from the Refusal branch under the table name
                ' AllMsr.
                clsRPMSData.LoadADOTable("BNI GET ALL MEAS", dsDataSet, "AllMsr")
                UpdateInterval("Load Complete", "50")
            Catch ex As Exception
                MessageBox.Show("Error loading " & sOption & " table, error: " & ex.Message, "Error", MessageBoxButtons.OK)
            End Try
            Close()
        ElseIf sOption = "AllSkt" Then
            Try
                UpdateInterval("All Skin Tests", "50")
                clsRPMSData.LoadADOTable("BNI GET ALL SKT", dsDataSet, "AllSkt")
                UpdateInterval("Load Complete", "50")
            Catch ex As Exception
                MessageBox.Show("Error loading " & sOption & " table, error: " & ex.Message, "Error", MessageBoxButtons.OK)
            End Try
            Close()
        ElseIf sOption = "AllEdu" Then
            Try
                UpdateInterval("All Education Topics", "50")
                clsRPMSData.LoadADOTable("BNI GET ALL EDU TOPICS", dsDataSet, "AllEdu")
                UpdateInterval("Load Complete", "50")
            Catch ex As Exception
                MessageBox.Show("Error loading " & sOption & " table, error: " & ex.Message, "Error", MessageBoxButtons.OK)
            End Try
            Close()
        ElseIf sOption = "AllIcd" Then
            Try
                UpdateInterval("All ICD Codes", "50")
                clsRPMSData.LoadADOTable("BNI GET ALL ICD CODES", dsDataSet, "AllIcd")
                UpdateInterval("Load Complete", "50")
            Catch ex As Exception
                MessageBox.Show("Error loading " & sOption & " table, error: " & ex.Message, "Error", MessageBoxButtons.OK)
            End Try
            Close()
        ElseIf sOption = "AllAda" Then
            Try
                UpdateInterval("All Ada Codes", "50")
                clsRPMSData.LoadADOTable("BNI GET ALL ADA", dsDataSet, "AllAda")
                UpdateInterval("Load Complete", "50")
            Catch ex As Exception
                MessageBox.Show("Error loading " & sOption & " table, error: " & ex.Message, "Error", MessageBoxButtons.OK)
            End Try
            Close()
        ElseIf sOption = "AllHf" Then
            Try
                UpdateInterval("All Health Factors", "50")
                clsRPMSData.LoadADOTable("BNI GET ALL HF", dsDataSet, "AllHf")
                UpdateInterval("Load Complete", "50")
            Catch ex As Exception
                MessageBox.Show("Error loading " & sOption & " table, error: " & ex.Message, "Error", MessageBoxButtons.OK)
            End Try
            Close()
        ElseIf sOption = "AllPrv" Then
            Try
                UpdateInterval("All Providers", "50")
                clsRPMSData.LoadADOTable("BNI GET ALL PROVIDERS", dsDataSet, "AllPrv")
                UpdateInterval("Load Complete", "50")
            Catch ex As Exception
                MessageBox.Show("Error loading " & sOption & " table, error: " & ex.Message, "Error", MessageBoxButtons.OK)
            End Try
            Close()
        ElseIf sOption = "AllCpt" Then
            Try
                UpdateInterval("All Cpt Codes", "50")
                clsRPMSData.LoadADOTable("BNI GET ALL CPT", dsDataSet, "AllCpt")
                UpdateInterval("Load Complete", "50")
            Catch ex As Exception
                MessageBox.Show("Error loading " & sOption & " table, error: " & ex.Message, "Error", MessageBoxButtons.OK)
            End Try
            Close()
        ElseIf sOption = "Current Taxonomy" Then
            Try
                UpdateInterval("Current Taxonomy", "50")
                ' The request joins sTaxonomyFile, sPackageNameSpace and sTaxonomyName with P.
                ' sTaxonomyName is also passed as the table name, so the table name changes with
                ' whichever taxonomy the caller set.
                clsRPMSData.LoadADOTable("BNI GET TAXONOMY^" & sTaxonomyFile & P & sPackageNameSpace & P & sTaxonomyName, dsDataSet, sTaxonomyName)
                UpdateInterval("Load Complete", "50")
            Catch ex As Exception
                MessageBox.Show("Error loading " & sOption & " table, error: " & ex.Message, "Error", MessageBoxButtons.OK)
            End Try
            Close()
        ElseIf sOption = "AllPrvClass" Then
            Try
                UpdateInterval("All Provider Classes", "50")
                clsRPMSData.LoadADOTable("BNI GET ALL PRVC", dsDataSet, "AllPrvClass")
                UpdateInterval("Load Complete", "50")
            Catch ex As Exception
                MessageBox.Show("Error loading " & sOption & " table, error: " & ex.Message, "Error", MessageBoxButtons.OK)
            End Try
            Close()
        ElseIf sOption = "AllLabLoinc" Then
            Try
                UpdateInterval("All Loinc Codes", "50")
                clsRPMSData.LoadADOTable("BNI GET ALL LAB LOINC", dsDataSet, "AllLabLoinc")
                UpdateInterval("Load Complete", "50")
            Catch ex As Exception
                MessageBox.Show("Error loading " & sOption & " table, error: " & ex.Message, "Error", MessageBoxButtons.OK)
            End Try
            Close()
        ElseIf sOption = "AllDenOps" Then
            Try
                UpdateInterval("All Dental Operative Sites", "50")
                clsRPMSData.LoadADOTable("BNI GET ALL DEN OPS", dsDataSet, "AllDenOps")
                UpdateInterval("Load Complete", "50")
            Catch ex As Exception
                MessageBox.Show("Error loading " & sOption & " table, error: " & ex.Message, "Error", MessageBoxButtons.OK)
            End Try
            Close()
        ElseIf sOption = "AllCln" Then
            Try
                UpdateInterval("All Clinics", "50")
                clsRPMSData.LoadADOTable("BNI GET ALL CLINIC", dsDataSet, "AllCln")
                UpdateInterval("Load Complete", "50")
            Catch ex As Exception
                MessageBox.Show("Error loading " & sOption & " table, error: " & ex.Message, "Error", MessageBoxButtons.OK)
            End Try
            Close()
        ElseIf sOption = "AllIcdOp" Then
            Try
                UpdateInterval("All Icd Operations/Procedures", "50")
                clsRPMSData.LoadADOTable("BNI GET ALL PRVC", dsDataSet, "AllIcdOp")
                UpdateInterval("Load Complete", "50")
            Catch ex As Exception
                MessageBox.Show("Error loading " & sOption & " table, error: " & ex.Message, "Error", MessageBoxButtons.OK)
            End Try
            Close()
        ElseIf sOption = "AllCom" Then
            Try
                UpdateInterval("All Communities", "50")
                clsRPMSData.LoadADOTable("BNI GET ALL COMM", dsDataSet, "AllCom")
                UpdateInterval("Load Complete", "50")
            Catch ex As Exception
                MessageBox.Show("Error loading " & sOption & " table, error: " & ex.Message, "Error", MessageBoxButtons.OK)
            End Try
            Close()
        ElseIf sOption = "Generic" Then
            ' Generic lets a caller send any request: sRPC holds the request text and sTablePass
            ' the table name, and both must be set before the call.
            Try
                UpdateInterval("Loading", "50")
                clsRPMSData.LoadADOTable(sRPC, dsDataSet, sTablePass)
                UpdateInterval("Load Complete", "50")
            Catch ex As Exception
                ' Errors in this branch go to clsRPMSUtil.GenericError together with the failing
                ' request, instead of the MessageBox used above. This branch does not close the
                ' form.
                clsRPMSUtil.GenericError(ex, sRPC)
            End Try
        ElseIf sOption = "BmxAdoSSTable" Then
            Try
                ' The status text includes the target table; for example, sTablePass "Pts" shows
                ' "Loading Table Pts..." once UpdateInterval adds the dots.
                UpdateInterval("Loading Table " & sTablePass, "50")
                clsRPMSData.LoadADOTable(sBMXADOSSCall, dsDataSet, sTablePass)
                UpdateInterval("Load Complete", "50")
            Catch ex As Exception
                ' This reports errors like the Generic branch, passing sBMXADOSSCall so the
                ' message can identify the request that failed.
                clsRPMSUtil.GenericError(ex, sBMXADOSSCall)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Takes the step as a string and converts it with CInt, so "50" becomes 50. Text that CInt
    ''' cannot convert throws, and because every call sits inside a branch's Try, that error reaches
    ''' the branch's Catch before any further request is sent.
    ''' </summary>
    Private Sub UpdateInterval(ByVal sTableName As String, ByVal sInterval As String)
        ' Appends three dots, so "Lab Tests" shows as "Lab Tests..." and the closing call shows
        ' "Load Complete...".
        sbrStatus.Text = sTableName & "..."
        pbLoadTable.Step = CInt(sInterval)
        ' Step is set again on every call, so each value applies only to this one advance.
        ' PerformStep adds Step to Value and stops at Maximum; for example, a Value of 90 with a
        ' step of 20 and a Maximum of 100 ends at 100.
        pbLoadTable.PerformStep()
    End Sub
    Private Sub frmProgressBar_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
    End Sub
    Private Sub frmProgressBar_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Closes the form as soon as its Load event runs; none of the table loading above happens
        ' from here.
        Me.Close()
    End Sub
End Class
