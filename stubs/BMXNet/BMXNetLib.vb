' Stand-in for the BMXNet client library (GalvoZa.BMXNet): only the members that Visual CPHAD
' calls. There is no network: each command is answered in process by RpmsServer, the stand-in of
' the RPMS server that sits beside this file.

''' <summary>
''' The connection library. Piece works as the MUMPS $PIECE function does.
''' </summary>
Public Class BMXNetLib
    Public Property MServerPort As Integer
    Public Property AppContext As String = ""
    Friend Server As RpmsServer

    Public Shared Function Piece(ByVal sInput As String, ByVal sDelim As String, ByVal nNumber As Integer) As String
        Return Piece(sInput, sDelim, nNumber, nNumber)
    End Function

    ''' <summary>
    ''' Pieces nStart to nEnd of sInput, joined by sDelim; "" when the string has fewer pieces.
    ''' </summary>
    Public Shared Function Piece(ByVal sInput As String, ByVal sDelim As String, ByVal nStart As Integer, ByVal nEnd As Integer) As String
        If sInput Is Nothing OrElse sDelim = "" Then Return ""
        Dim sParts() As String = Split(sInput, sDelim)
        If nStart < 1 Then nStart = 1
        If nStart > sParts.Length OrElse nEnd < nStart Then Return ""
        If nEnd > sParts.Length Then nEnd = sParts.Length
        Return String.Join(sDelim, sParts, nStart - 1, nEnd - nStart + 1)
    End Function

    Public Sub CloseConnection()
        Server = Nothing
    End Sub
End Class

''' <summary>
''' Sign-in and the signed-in user's session values.
''' </summary>
Public Class BMXNetConnectInfo
    ''' <summary>
    ''' The environment variable that names the stand-in's data file.
    ''' </summary>
    Public Const DataFileSetting As String = "CPHAD_RPMS_DATA"
    Private sDataFile As String
    Public ReadOnly Property bmxNetLib As New GalvoZa.BMXNet.BMXNetLib
    Public Property AppContext As String = ""
    Public Property DUZ As String = ""
    Public Property DUZ2 As String = ""
    Public Property DivisionName As String = ""
    Public Property UserName As String = ""
    Public Property UserDivisions As New DataTable("UserDivisions")

    Public ReadOnly Property Connected As Boolean
        Get
            Return bmxNetLib.Server IsNot Nothing
        End Get
    End Property

    ''' <summary>
    ''' The server is the data file: the setting names it, else the seed beside this library.
    ''' </summary>
    Public Sub ChangeServerInfo()
        sDataFile = Environment.GetEnvironmentVariable(DataFileSetting)
        If String.IsNullOrEmpty(sDataFile) Then
            sDataFile = IO.Path.Combine(IO.Path.GetDirectoryName(GetType(RpmsServer).Assembly.Location), "rpms-seed.txt")
        End If
    End Sub

    ''' <summary>
    ''' Asks for the access and verify codes and signs on; throws "User cancelled." on Cancel.
    ''' </summary>
    Public Sub LoadConnectInfo()
        If sDataFile Is Nothing Then ChangeServerInfo()
        Dim frm As New frmSignOn
        If frm.ShowDialog() <> DialogResult.OK Then Throw New Exception("User cancelled.")
        Dim oServer As New RpmsServer(sDataFile)
        Dim drUser As DataRow = oServer.SignOn(frm.txtAccess.Text, frm.txtVerify.Text)
        bmxNetLib.Server = oServer
        DUZ = drUser("IEN")
        UserName = drUser(".01")
        UserDivisions = oServer.Divisions(DUZ)
        SetDivision(UserDivisions.Rows(0))
    End Sub

    ''' <summary>
    ''' Lets a user with several divisions pick the one to work in.
    ''' </summary>
    Public Sub ChangeDivision(ByVal frmOwner As Form)
        Dim frm As New frmDivision(UserDivisions)
        If frm.ShowDialog(frmOwner) = DialogResult.OK AndAlso frm.lstDivision.SelectedIndex >= 0 Then
            SetDivision(UserDivisions.Rows(frm.lstDivision.SelectedIndex))
        End If
    End Sub

    Private Sub SetDivision(ByVal dr As DataRow)
        DUZ2 = dr("BMXIEN")
        DivisionName = dr("DIVISION")
        bmxNetLib.Server.SetSession(DUZ, DUZ2)
    End Sub

    Public Function GetDSN(ByVal sContext As String) As String
        Return "Data Source=" & sDataFile & ";UID=" & DUZ & ";Division=" & DUZ2 & ";Context=" & sContext
    End Function
End Class

Public Class BMXNetConnection
    Private ReadOnly oLib As BMXNetLib

    Public Sub New(ByVal oConnectionLib As BMXNetLib)
        oLib = oConnectionLib
    End Sub

    Public ReadOnly Property State As ConnectionState
        Get
            Return If(oLib.Server Is Nothing, ConnectionState.Closed, ConnectionState.Open)
        End Get
    End Property

    Public Sub Open()
        If oLib.Server Is Nothing Then Throw New InvalidOperationException("Not signed on to RPMS")
    End Sub

    Public Function CreateCommand() As BMXNetCommand
        Return New BMXNetCommand With {.Connection = Me}
    End Function

    Friend Function Execute(ByVal sCommand As String) As DataTable
        Open()
        Return oLib.Server.Execute(sCommand)
    End Function
End Class

Public Class BMXNetCommand
    Public Property CommandText As String = ""
    Public Property Connection As BMXNetConnection
End Class

Public Class BMXNetDataAdapter
    Public Property SelectCommand As BMXNetCommand

    ''' <summary>
    ''' Adds the answer's rows to the table named "Table", as a data adapter does.
    ''' </summary>
    Public Function Fill(ByVal ds As DataSet) As Integer
        Return Fill(ds, "Table")
    End Function

    ''' <summary>
    ''' Adds the answer's rows to the table of that name, making it when it is not there yet.
    ''' Returns the number of rows added.
    ''' </summary>
    Public Function Fill(ByVal ds As DataSet, ByVal sTable As String) As Integer
        Dim dtAnswer As DataTable = SelectCommand.Connection.Execute(SelectCommand.CommandText)
        If Not ds.Tables.Contains(sTable) Then ds.Tables.Add(sTable)
        Dim dt As DataTable = ds.Tables(sTable)
        For Each dc As DataColumn In dtAnswer.Columns
            If Not dt.Columns.Contains(dc.ColumnName) Then dt.Columns.Add(dc.ColumnName, GetType(String)).DefaultValue = ""
        Next
        For Each dr As DataRow In dtAnswer.Rows
            Dim drNew As DataRow = dt.NewRow()
            For Each dc As DataColumn In dtAnswer.Columns
                drNew(dc.ColumnName) = dr(dc)
            Next
            dt.Rows.Add(drNew)
        Next
        For Each sKey As Object In dtAnswer.ExtendedProperties.Keys
            dt.ExtendedProperties(sKey) = dtAnswer.ExtendedProperties(sKey)
        Next
        Return dtAnswer.Rows.Count
    End Function
End Class
