Imports System.Reflection
Imports System.Threading

''' <summary>
''' Drives the program as a user would: it starts a form on a UI thread of its own and answers a
''' script of steps, each waiting for a window (a form's title, or the start of a message box's
''' text) to be on top and then acting on it. A step runs only once the step before it has
''' finished or has opened a new window.
''' </summary>
Public Class Driver
    Private ReadOnly oSteps As New List(Of KeyValuePair(Of String, Action(Of Form)))
    Private nNext As Integer
    Private oLastTop As Form
    Private bDone As Boolean = True
    Private ReadOnly oFailures As New List(Of String)
    ''' <summary>
    ''' Every message box shown, as its text.
    ''' </summary>
    Public ReadOnly Messages As New List(Of String)

    ''' <summary>
    ''' The next window to wait for, and what to do with it.
    ''' </summary>
    Public Function Answer(ByVal sWindow As String, ByVal oAction As Action(Of Form)) As Driver
        oSteps.Add(New KeyValuePair(Of String, Action(Of Form))(sWindow, oAction))
        Return Me
    End Function

    ''' <summary>
    ''' A message box whose text starts with sText, answered with the button sButton.
    ''' </summary>
    Public Function Reply(ByVal sText As String, Optional ByVal sButton As String = "OK") As Driver
        Return Answer(sText, Sub(f) Press(f, sButton))
    End Function

    ''' <summary>
    ''' Signs on with the codes, as the program's start asks.
    ''' </summary>
    Public Function SignOn(ByVal sAccess As String, ByVal sVerify As String) As Driver
        Return Answer("RPMS Sign On", Sub(f)
                                          Fill(f, "txtAccess", sAccess)
                                          Fill(f, "txtVerify", sVerify)
                                          Press(f, "cmdOK")
                                      End Sub)
    End Function

    ''' <summary>
    ''' Picks a node of frmMain's menu by its text.
    ''' </summary>
    Public Function Menu(ByVal sNode As String) As Driver
        Return Answer("Visual CPHAD", Sub(f)
                                          Dim tvw As TreeView = Find(Of TreeView)(f, "tvwMenu")
                                          tvw.ExpandAll()
                                          tvw.SelectedNode = FindNode(tvw.Nodes, sNode)
                                      End Sub)
    End Function

    ''' <summary>
    ''' Exit System, answered Yes: the program ends.
    ''' </summary>
    Public Function ExitProgram() As Driver
        Return Answer("Visual CPHAD", Sub(f) PressItem(f, "tsbExit")).Reply("Are You Sure You Want to Exit?", "Yes")
    End Function

    Private Shared Function FindNode(ByVal oNodes As TreeNodeCollection, ByVal sText As String) As TreeNode
        For Each oNode As TreeNode In oNodes
            If oNode.Text = sText Then Return oNode
            Dim oFound As TreeNode = FindNode(oNode.Nodes, sText)
            If oFound IsNot Nothing Then Return oFound
        Next
        Return Nothing
    End Function

    Public Shared Function Find(Of T As Control)(ByVal f As Form, ByVal sName As String) As T
        Dim oFound() As Control = f.Controls.Find(sName, True)
        If oFound.Length = 0 Then Throw New Exception("No control " & sName & " on " & f.Text)
        Return CType(oFound(0), T)
    End Function

    Public Shared Sub Fill(ByVal f As Form, ByVal sName As String, ByVal sText As String)
        Find(Of Control)(f, sName).Text = sText
    End Sub

    ''' <summary>
    ''' Clicks a button found by its name or, in a message box, by its caption.
    ''' </summary>
    Public Shared Sub Press(ByVal f As Form, ByVal sName As String)
        For Each c As Control In f.Controls.Find(sName, True)
            CType(c, Button).PerformClick()
            Return
        Next
        For Each c As Control In f.Controls
            If TypeOf c Is Button AndAlso c.Text.Replace("&", "") = sName Then CType(c, Button).PerformClick() : Return
        Next
        Throw New Exception("No button " & sName & " on " & f.Text)
    End Sub

    ''' <summary>
    ''' Clicks a toolbar button.
    ''' </summary>
    Public Shared Sub PressItem(ByVal f As Form, ByVal sName As String)
        For Each ts As ToolStrip In AllControls(f).OfType(Of ToolStrip)()
            If ts.Items.ContainsKey(sName) Then ts.Items(sName).PerformClick() : Return
        Next
        Throw New Exception("No toolbar button " & sName & " on " & f.Text)
    End Sub

    Private Shared Function AllControls(ByVal c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control).SelectMany(Function(x) New Control() {x}.Concat(AllControls(x)))
    End Function

    ''' <summary>
    ''' Selects the row of a list whose text in column nColumn is sText.
    ''' </summary>
    Public Shared Sub Pick(ByVal f As Form, ByVal sList As String, ByVal sText As String, Optional ByVal nColumn As Integer = 1)
        Dim lvw As ListView = Find(Of ListView)(f, sList)
        For Each oItem As ListViewItem In lvw.Items
            If oItem.SubItems(nColumn).Text = sText Then oItem.Selected = True : Return
        Next
        Throw New Exception("No row " & sText & " in " & sList & " on " & f.Text)
    End Sub

    ''' <summary>
    ''' The rows of a list, each its cells joined by "|".
    ''' </summary>
    Public Shared Function Rows(ByVal f As Form, ByVal sList As String) As List(Of String)
        Return Find(Of ListView)(f, sList).Items.Cast(Of ListViewItem).Select(Function(i) String.Join("|", i.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text))).ToList()
    End Function

    Private Shared Function MessageText(ByVal f As Form) As String
        Dim fi As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        If fi Is Nothing Then Return Nothing
        Return CStr(fi.GetValue(f))
    End Function

    Private Shared Function TopForm() As Form
        Dim oTop As Form = Nothing
        For Each f As Form In Application.OpenForms
            If f.Visible AndAlso Not f.IsDisposed Then oTop = f
        Next
        Return oTop
    End Function

    Private Sub Tick()
        Dim oTop As Form = TopForm()
        If oTop Is Nothing Then Return
        Dim sMessage As String = MessageText(oTop)
        If sMessage IsNot Nothing AndAlso Not ReferenceEquals(oTop.Tag, Me) Then
            oTop.Tag = Me
            Messages.Add(sMessage)
        End If
        If nNext >= oSteps.Count OrElse Not (bDone OrElse oTop IsNot oLastTop) Then Return
        Dim oStep As KeyValuePair(Of String, Action(Of Form)) = oSteps(nNext)
        If oTop.Text <> oStep.Key AndAlso (sMessage Is Nothing OrElse Not sMessage.StartsWith(oStep.Key)) Then Return
        nNext += 1
        oLastTop = oTop
        bDone = False
        oTop.BeginInvoke(New MethodInvoker(Sub()
                                               Try
                                                   oStep.Value.Invoke(oTop)
                                               Catch ex As Exception
                                                   oFailures.Add("step " & oStep.Key & ": " & ex.ToString())
                                               End Try
                                               bDone = True
                                           End Sub))
    End Sub

    ''' <summary>
    ''' Runs the form that oStart makes until it ends, answering the steps; fails when a step's
    ''' window does not come within nSeconds, or when a step throws.
    ''' </summary>
    Public Sub Run(ByVal oStart As Func(Of Form), Optional ByVal nSeconds As Integer = 90)
        ' BniLib's shared values start as a new process of the program finds them.
        For Each fi As FieldInfo In GetType(BniLib).GetFields(BindingFlags.Static Or BindingFlags.Public Or BindingFlags.NonPublic)
            If Not fi.IsLiteral AndAlso Not fi.IsInitOnly Then fi.SetValue(Nothing, If(fi.FieldType.IsValueType, Activator.CreateInstance(fi.FieldType), Nothing))
        Next
        GetType(BniLib).TypeInitializer.Invoke(Nothing, Nothing)
        Dim oThread As New Thread(Sub()
                                      Dim oTimer As New Windows.Forms.Timer With {.Interval = 50}
                                      Dim oWatch As Diagnostics.Stopwatch = Diagnostics.Stopwatch.StartNew()
                                      AddHandler oTimer.Tick, Sub()
                                                                  Tick()
                                                                  If oWatch.Elapsed.TotalSeconds > nSeconds Then
                                                                      oTimer.Stop()
                                                                      Dim oTop As Form = TopForm()
                                                                      oFailures.Add("timed out waiting for " & If(nNext < oSteps.Count, oSteps(nNext).Key, "the end") & "; on top: " & If(oTop Is Nothing, "", oTop.Text & " " & MessageText(oTop)))
                                                                      For Each f As Form In Application.OpenForms.Cast(Of Form).Reverse().ToList()
                                                                          f.Close()
                                                                      Next
                                                                      Application.Exit()
                                                                  End If
                                                              End Sub
                                      oTimer.Start()
                                      Try
                                          Application.Run(oStart())
                                      Catch ex As Exception
                                          oFailures.Add(ex.ToString())
                                      End Try
                                      oTimer.Stop()
                                      For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                          f.Dispose()
                                      Next
                                  End Sub)
        oThread.SetApartmentState(ApartmentState.STA)
        oThread.Start()
        If Not oThread.Join((nSeconds + 30) * 1000) Then oFailures.Add("the program did not end")
        If nNext < oSteps.Count AndAlso oFailures.Count = 0 Then oFailures.Add("the program ended before " & oSteps(nNext).Key)
        Assert.True(oFailures.Count = 0, String.Join(vbLf, oFailures) & vbLf & "messages: " & String.Join(" / ", Messages))
    End Sub
End Class
