Namespace masterDataSetTableAdapters

    '''<summary>
    '''Writes the rows of masterDataSet.ScheduleTime back to master.dbo.ScheduleTime: added rows are
    '''inserted, changed rows updated and deleted rows removed, each found by its original JobCode.
    '''</summary>
    <Global.System.ComponentModel.DesignerCategoryAttribute("code"), _
     Global.System.ComponentModel.ToolboxItem(True)> _
    Partial Public Class ScheduleTimeTableAdapter
        Inherits Global.System.ComponentModel.Component

        ''' <summary>
        ''' Created on first use through the Adapter property, so My.Settings are read then and not
        ''' when the component is constructed.
        ''' </summary>
        Private _adapter As Global.System.Data.SqlClient.SqlDataAdapter

        Private _connection As Global.System.Data.SqlClient.SqlConnection

        Private _clearBeforeFill As Boolean

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Sub New()
            MyBase.New()
            Me.ClearBeforeFill = True
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Private ReadOnly Property Adapter() As Global.System.Data.SqlClient.SqlDataAdapter
            Get
                ' Every later call reuses the adapter and connection built here, so settings saved
                ' by frmConfigure after the first Update are not seen by this instance.
                If (Me._adapter Is Nothing) Then
                    Me.InitAdapter()
                End If
                Return Me._adapter
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Property ClearBeforeFill() As Boolean
            Get
                Return Me._clearBeforeFill
            End Get
            Set(ByVal value As Boolean)
                Me._clearBeforeFill = value
            End Set
        End Property

        ''' <summary>
        ''' The connection frmMain makes at Load, from the same saved settings: "TrustedY" is a
        ''' Windows login, otherwise the user name and password after their 8-character prefix.
        ''' </summary>
        Private Sub InitConnection()
            Me._connection = New Global.System.Data.SqlClient.SqlConnection
            ' Only the exact text "TrustedY" selects Windows login; every other value takes the
            ' SQL login branch below.
            If My.Settings.sIsTrusted = "TrustedY" Then
                Me._connection.ConnectionString = "Data Source=" & My.Settings.sServerName & ";Initial Catalog=Master;Integrated Security=True"
            Else
                ' Worked example: frmConfigure saves user "sa" as "UserNamesa" and password "pw"
                ' as "Passwordpw"; Substring(8) drops the 8-character prefix, leaving "sa" and
                ' "pw", then Trim strips any surrounding spaces.
                Me._connection.ConnectionString = "Data Source=" & My.Settings.sServerName & ";Initial Catalog=Master;Persist Security Info=True;User ID=" & Trim(My.Settings.sUserName.Substring(8)) & ";Password=" & Trim(My.Settings.sPwd.Substring(8))
            End If
        End Sub

        Private Sub InitAdapter()
            ' Each name is both the "@" placeholder in the SQL below and the source column the
            ' adapter reads from each row; SqlClient binds parameters by name, so their order here
            ' doesn't matter.
            Dim sColumns() As String = {"JobCode", "JobFunction", "Mon", "Tue", "Wed", "Thu", "Fri", "Sat", "Sun", "IsDaily", "IsEveryHour", "FixTime", "EveryHour", "DBName", "JobDesc", "LastRunDate"}
            Dim sColumn As String

            ' The connection must exist first because each command below is given it when
            ' constructed.
            Me.InitConnection()
            Me._adapter = New Global.System.Data.SqlClient.SqlDataAdapter
            Me._adapter.InsertCommand = New Global.System.Data.SqlClient.SqlCommand("INSERT INTO [dbo].[ScheduleTime] ([JobCode], [JobFunction], [Mon], [Tue], [Wed], [Thu], [Fri], [Sat], [Sun], [IsDaily], [IsEveryHour], [FixTime], [EveryHour], [DBName], [JobDesc], [LastRunDate]) VALUES (@JobCode, @JobFunction, @Mon, @Tue, @Wed, @Thu, @Fri, @Sat, @Sun, @IsDaily, @IsEveryHour, @FixTime, @EveryHour, @DBName, @JobDesc, @LastRunDate)", Me._connection)
            ' The SET clause rewrites JobCode too, so a row whose key was edited is still found by
            ' its old key: read as "J1" and changed to "J2", @JobCode is "J2" and
            ' @Original_JobCode is "J1".
            Me._adapter.UpdateCommand = New Global.System.Data.SqlClient.SqlCommand("UPDATE [dbo].[ScheduleTime] SET [JobCode] = @JobCode, [JobFunction] = @JobFunction, [Mon] = @Mon, [Tue] = @Tue, [Wed] = @Wed, [Thu] = @Thu, [Fri] = @Fri, [Sat] = @Sat, [Sun] = @Sun, [IsDaily] = @IsDaily, [IsEveryHour] = @IsEveryHour, [FixTime] = @FixTime, [EveryHour] = @EveryHour, [DBName] = @DBName, [JobDesc] = @JobDesc, [LastRunDate] = @LastRunDate WHERE [JobCode] = @Original_JobCode", Me._connection)
            Me._adapter.DeleteCommand = New Global.System.Data.SqlClient.SqlCommand("DELETE FROM [dbo].[ScheduleTime] WHERE [JobCode] = @Original_JobCode", Me._connection)

            ' Insert and update take every column's current value; update and delete find the row
            ' by the JobCode it was read with.
            For Each sColumn In sColumns
                Me._adapter.InsertCommand.Parameters.Add(NewParameter(sColumn, Global.System.Data.DataRowVersion.Current))
                Me._adapter.UpdateCommand.Parameters.Add(NewParameter(sColumn, Global.System.Data.DataRowVersion.Current))
            Next
            ' Reads JobCode's Original row version, the value as last loaded or accepted, rather
            ' than any edit made since.
            Me._adapter.UpdateCommand.Parameters.Add(NewParameter("JobCode", Global.System.Data.DataRowVersion.Original, "@Original_JobCode"))
            Me._adapter.DeleteCommand.Parameters.Add(NewParameter("JobCode", Global.System.Data.DataRowVersion.Original, "@Original_JobCode"))
        End Sub

        Private Function NewParameter(ByVal sColumn As String, ByVal oVersion As Global.System.Data.DataRowVersion, Optional ByVal sName As String = "") As Global.System.Data.SqlClient.SqlParameter
            ' Every column except LastRunDate is sent as VarChar.
            Dim oType As Global.System.Data.SqlDbType = Global.System.Data.SqlDbType.VarChar

            If sColumn = "LastRunDate" Then
                oType = Global.System.Data.SqlDbType.DateTime
            End If
            If sName = "" Then
                sName = "@" & sColumn
            End If
            ' When a command runs, the adapter fills this parameter from the row's sourceColumn at
            ' oVersion; it is marked nullable and starts with no value.
            Return New Global.System.Data.SqlClient.SqlParameter(sName, oType, 0, Global.System.Data.ParameterDirection.Input, True, 0, 0, sColumn, oVersion, Nothing)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
        Public Overridable Overloads Function Update(ByVal dataTable As masterDataSet.ScheduleTimeDataTable) As Integer
            ' DataAdapter.Update runs InsertCommand, UpdateCommand or DeleteCommand for each
            ' added, modified or deleted row, opening the connection itself if it is closed, and
            ' returns the number of rows affected; unchanged rows send nothing.
            Return Me.Adapter.Update(dataTable)
        End Function
    End Class
End Namespace
