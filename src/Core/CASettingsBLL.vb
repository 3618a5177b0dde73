Namespace Cylaza.Mediware.CAS.Core

    ''' <summary>
    ''' Reads and stores the settings of a casualty counter and the list of casualty pharmacies,
    ''' in the database of the connection string "CASettings" in Web.config.
    ''' </summary>
    Public Class CASettingsBLL

        ''' <summary>
        ''' Every join is a LEFT JOIN, so a counter whose codes point at missing master rows still
        ''' yields its one row, with DBNull in the looked-up names and grace minutes. OUTLET is
        ''' joined three times (OU, BO, AO) and PHARMACY twice (P, MP), and the aliases keep their
        ''' columns apart, so callers must read columns by these exact alias names. An unknown
        ''' counter code yields an empty table.
        ''' </summary>
        Private Const LoadParametersSql As String =
            "SELECT P.PHC_NAME, P.PH_CODE AS ph_code, C.CAC_PHCODE, PC.PCC_DESC, C.CAC_PHCNTR," &
            " NS.NSC_DESC AS nsc_desc, C.CAC_NSCODE AS NS_CODE, OU.OUC_DESC AS ouc_desc, C.CAC_OUCODE AS ou_code," &
            " C.CAC_BILLCNCODE AS cac_billcncode, BC.CNC_DESC, BO.OUC_DESC AS boucdesc, C.CAC_BILLOUCODE AS cac_billoucode," &
            " AO.OUC_DESC AS aoucdesc, C.CAC_ADMOUCODE, S.CSN_PENDPROCDGRACEMINTS, C.CAC_DEFLTREQTOPHARM," &
            " C.CAC_REQUIREDMULTIPHARMREQ, MP.PH_CODE AS MedReqPharmCode, MP.PHC_NAME AS MedReqPhName," &
            " C.CAC_QUCKRSLTAUTOVERIFICATION, C.CAC_SHOWPROCEDURERATE, C.CAC_HIDECOLASSESSMENT" &
            " FROM CASUALTYCOUNTER C" &
            " LEFT JOIN PHARMACY P ON P.PHC_OUCODE = C.CAC_PHCODE" &
            " LEFT JOIN PHARMACYCOUNTER PC ON PC.PCC_CODE = C.CAC_PHCNTR" &
            " LEFT JOIN NURSINGSTATION NS ON NS.NS_CODE = C.CAC_NSCODE" &
            " LEFT JOIN OUTLET OU ON OU.OU_CODE = C.CAC_OUCODE" &
            " LEFT JOIN BILLINGCOUNTER BC ON BC.CNC_CODE = C.CAC_BILLCNCODE" &
            " LEFT JOIN OUTLET BO ON BO.OU_CODE = C.CAC_BILLOUCODE" &
            " LEFT JOIN OUTLET AO ON AO.OU_CODE = C.CAC_ADMOUCODE" &
            " LEFT JOIN CASUALTYSETTINGS S ON S.CSN_CACODE = C.CAC_CODE" &
            " LEFT JOIN PHARMACY MP ON MP.PHC_OUCODE = C.CAC_DEFLTREQTOPHARM" &
            " WHERE C.CAC_CODE = @CounterCode"

        Private Const LoadPharmacySql As String =
            "SELECT PH_CODE, PHC_NAME, PHC_CASUALTYPHARMACY AS phc_casualtypharmacy FROM PHARMACY" &
            " WHERE PHC_NAME LIKE @Name AND (@CasualtyOnly <> 'Y' OR PHC_CASUALTYPHARMACY = 'Y')" &
            " ORDER BY PHC_NAME"

        ''' <summary>
        ''' Writes every setting of the counter, empty ones included; a value passed as Nothing is
        ''' stored as NULL by NewCommand.
        ''' </summary>
        Private Const SaveParametersSql As String =
            "UPDATE CASUALTYCOUNTER SET CAC_PHCODE = @PhOuCode, CAC_PHCNTR = @PhCnCode, CAC_NSCODE = @NsCode," &
            " CAC_OUCODE = @OuCode, CAC_BILLCNCODE = @BCnCode, CAC_BILLOUCODE = @BOuCode, CAC_ADMOUCODE = @AOuCode," &
            " CAC_DEFLTREQTOPHARM = @MedReqToPhOuCode, CAC_REQUIREDMULTIPHARMREQ = @RequiredMultiPharmReq," &
            " CAC_QUCKRSLTAUTOVERIFICATION = @AutoVerification, CAC_SHOWPROCEDURERATE = @ShowProcedureRate," &
            " CAC_HIDECOLASSESSMENT = @HideColumns WHERE CAC_CODE = @CounterCode"

        ''' <summary>
        ''' SQLite's INSERT OR REPLACE adds the counter's grace minutes row, or replaces a row that
        ''' conflicts with it on a unique or primary key.
        ''' </summary>
        Private Const SaveGraceMinutesSql As String =
            "INSERT OR REPLACE INTO CASUALTYSETTINGS (CSN_CACODE, CSN_PENDPROCDGRACEMINTS) VALUES (@CounterCode, @ProcPendMin)"

        ''' <summary>The counter's one row of settings, with the names of its codes from the master tables.</summary>
        Public Function LoadParameters(ByVal counterCode As String) As DataTable
            Using connection = OpenConnection()
                ' The table is filled before the Using block disposes the connection, so it still
                ' holds its rows after the connection closes.
                Return Fill(NewCommand(connection, Nothing, LoadParametersSql, "@CounterCode", counterCode))
            End Using
        End Function

        ''' <summary>The pharmacies whose name holds text; with casualtyOnly "Y", only the casualty pharmacies.</summary>
        Public Function LoadPharmacy(ByVal text As String, ByVal casualtyOnly As String) As DataTable
            Using connection = OpenConnection()
                ' The text is wrapped in % wildcards, so empty or Nothing text becomes %% and
                ' matches every named pharmacy.
                Return Fill(NewCommand(connection, Nothing, LoadPharmacySql, "@Name", "%" & text & "%", "@CasualtyOnly", casualtyOnly))
            End Using
        End Function

        ''' <summary>Stores the settings of the counter; False when there is no such counter.</summary>
        Public Function SaveParameters(ByVal dto As Domain.CASettingsDto, ByVal counterCode As String) As Boolean
            ' Both statements run in one transaction, so the counter row and its grace minutes are
            ' stored together or not at all.
            Using connection = OpenConnection(), transaction = connection.BeginTransaction()
                Dim update = NewCommand(connection, transaction, SaveParametersSql,
                    "@PhOuCode", dto.PhOuCode, "@PhCnCode", dto.PhCnCode, "@NsCode", dto.NsCode, "@OuCode", dto.OuCode,
                    "@BCnCode", dto.BCnCode, "@BOuCode", dto.BOuCode, "@AOuCode", dto.AOuCode,
                    "@MedReqToPhOuCode", dto.MedReqToPhOuCode, "@RequiredMultiPharmReq", dto.RequiredMultiPharmReq,
                    "@AutoVerification", dto.QUCKRSLTAUTOVERIFCATION, "@ShowProcedureRate", dto.SHOWPROCEDURERATE,
                    "@HideColumns", dto.HideColumsInAssesment, "@CounterCode", counterCode)
                ' Zero rows updated means no counter has this code. Returning without Commit
                ' leaves the transaction to be rolled back when it is disposed, and no grace
                ' minutes row is written for the unknown code.
                If update.ExecuteNonQuery() = 0 Then Return False
                ' Runs only after the counter update changed a row; ProcPendMin is an Integer, so
                ' 0 is stored as 0, never NULL.
                NewCommand(connection, transaction, SaveGraceMinutesSql, "@CounterCode", counterCode, "@ProcPendMin", dto.ProcPendMin).ExecuteNonQuery()
                transaction.Commit()
                Return True
            End Using
        End Function

        ''' <summary>Makes the listed pharmacies the casualty pharmacies, and all others not.</summary>
        Public Function SaveDefaultPharmacy(ByVal pharmacies As List(Of Domain.CASettingsDto)) As Boolean
            Using connection = OpenConnection(), transaction = connection.BeginTransaction()
                ' Clears the flag on every pharmacy first, so a pharmacy left out of the list ends
                ' unflagged; with an empty list all end 'N'.
                NewCommand(connection, transaction, "UPDATE PHARMACY SET PHC_CASUALTYPHARMACY = 'N'").ExecuteNonQuery()
                For Each pharmacy In pharmacies
                    ' A code that matches no pharmacy updates nothing, and a code listed twice
                    ' just sets 'Y' again.
                    NewCommand(connection, transaction, "UPDATE PHARMACY SET PHC_CASUALTYPHARMACY = 'Y' WHERE PH_CODE = @PharmacyCode",
                        "@PharmacyCode", pharmacy.PharmacyCode).ExecuteNonQuery()
                Next
                transaction.Commit()
                ' True whenever the transaction commits; a failing statement throws instead of
                ' returning False.
                Return True
            End Using
        End Function

        Private Shared ReadOnly Property Settings As System.Configuration.ConnectionStringSettings
            Get
                ' Read again on each call; with no "CASettings" entry the indexer gives Nothing,
                ' and the callers' use of it then throws.
                Return System.Configuration.ConfigurationManager.ConnectionStrings("CASettings")
            End Get
        End Property

        Private Shared Function Factory() As System.Data.Common.DbProviderFactory
            ' The provider named in the connection string entry decides which connection, command
            ' and adapter classes are made.
            Return System.Data.Common.DbProviderFactories.GetFactory(Settings.ProviderName)
        End Function

        Private Shared Function OpenConnection() As System.Data.Common.DbConnection
            Dim connection = Factory().CreateConnection()
            connection.ConnectionString = Settings.ConnectionString
            ' Opened before it is returned, so each caller owns an open connection and must
            ' dispose it.
            connection.Open()
            Return connection
        End Function

        ''' <summary>A command on the connection, with its parameters given as name, value, name, value...</summary>
        Private Shared Function NewCommand(ByVal connection As System.Data.Common.DbConnection, ByVal transaction As System.Data.Common.DbTransaction,
                                           ByVal sql As String, ByVal ParamArray namesAndValues() As Object) As System.Data.Common.DbCommand
            Dim command = connection.CreateCommand()
            ' A command on a connection with an open transaction must be enlisted in it before it
            ' runs; Nothing leaves the command outside any transaction.
            command.Transaction = transaction
            command.CommandText = sql
            ' Steps two at a time over name, value pairs; an odd count makes namesAndValues(i + 1)
            ' run past the end and throw.
            For i = 0 To namesAndValues.Length - 1 Step 2
                Dim parameter = command.CreateParameter()
                parameter.ParameterName = namesAndValues(i)
                ' Nothing becomes DBNull.Value, so the parameter is sent as SQL NULL; an empty
                ' string stays empty.
                parameter.Value = If(namesAndValues(i + 1), DBNull.Value)
                command.Parameters.Add(parameter)
            Next
            Return command
        End Function

        Private Shared Function Fill(ByVal command As System.Data.Common.DbCommand) As DataTable
            Dim table As New DataTable
            Using adapter = Factory().CreateDataAdapter()
                adapter.SelectCommand = command
                ' The adapter uses the command's already open connection and leaves it open; the
                ' caller's Using closes it.
                adapter.Fill(table)
            End Using
            Return table
        End Function

    End Class

End Namespace
