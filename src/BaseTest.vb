''' <summary>
''' Collects fixed SQL Server diagnostic queries as shared functions. Each one takes a
''' ConnectionType and returns an SQlQueryInfo whose TableName is the function's own name. Only
''' ConnectionType.MSSQL and ConnectionType.Azure_SQL produce SQL text. Any other type still returns
''' an SQlQueryInfo with the label set but with no query text built.
''' </summary>
Public Class DBStatement
    ''' <summary>
    ''' Builds a statement that always fails on the server with a divide-by-zero error, so callers
    ''' get a query whose error path can be exercised.
    ''' </summary>
    Public Shared Function ErrorTest(ByVal type As ConnectionType) As SQlQueryInfo
        Dim sql As String = ""
        Select Case type
            Case ConnectionType.MSSQL, ConnectionType.Azure_SQL
                sql = "SELECT 10/0"
        End Select
        Return New SQlQueryInfo(sql, "ErrorTest")


    End Function
    ''' <summary>
    ''' Lists only real tables of the current database, because the TABLE_TYPE filter drops views,
    ''' which information_schema.tables also reports.
    ''' </summary>
    Public Shared Function AllTables(ByVal type As ConnectionType) As SQlQueryInfo
        Dim sql As String = ""
        Select Case type
            Case ConnectionType.MSSQL, ConnectionType.Azure_SQL
                sql = "SELECT * FROM information_schema.tables WHERE TABLE_TYPE='BASE TABLE'"
        End Select
        Return New SQlQueryInfo(sql, "AllTables")

    End Function


    ''' <summary>
    ''' Builds one row per session, joining sessions, connections, sysprocesses, tasks, waits and a
    ''' per-blocker summary. All joins are LEFT OUTER, so a session still appears when it has no
    ''' request, task or wait, and the ISNULL defaults fill those gaps. The -- lines inside the
    ''' string are kept as SQL comments and are ignored by the server.
    ''' </summary>
    Public Shared Function ActivityMonitor(ByVal type As ConnectionType) As SQlQueryInfo
        Dim sql As String = ""
        Select Case type
            Case ConnectionType.MSSQL, ConnectionType.Azure_SQL
                sql = vbTab & "SELECT"
                sql &= vbCrLf & "[SessionID]    = s.session_id,"
                ' CONVERT to CHAR(1) turns the bit into the text '1' or '0'.
                sql &= vbCrLf & "[UserProcess]  = CONVERT(CHAR(1), s.is_user_process),"
                sql &= vbCrLf & "[Login]         = s.login_name, "
                sql &= vbCrLf & "[Database]      = ISNULL(db_name(r.dbid), N''),"
                sql &= vbCrLf & "[TaskState]    = ISNULL(t.task_state, N''),"
                sql &= vbCrLf & "[Command]       = ISNULL(r.cmd, N''),"
                sql &= vbCrLf & "[Application]   = ISNULL(s.program_name, N''),"
                sql &= vbCrLf & "[WaitTimeMS]     = ISNULL(w.wait_duration_ms, 0),"
                sql &= vbCrLf & "[WaitType]     = ISNULL(w.wait_type, N''),"
                sql &= vbCrLf & "[WaitResource] = ISNULL(w.resource_description, N''),"
                ' The blocking id is converted to varchar so that ISNULL can return an empty
                ' string for sessions that are not blocked; a numeric column could not hold ''.
                sql &= vbCrLf & "[BlockedBy]    = ISNULL(CONVERT (varchar, w.blocking_session_id), ''),"
                sql &= vbCrLf & "[HeadBlocker]  ="
                sql &= vbCrLf & "     CASE"
                sql &= vbCrLf & "         -- session has an active request, is blocked, but is blocking others"
                sql &= vbCrLf & "         WHEN r2.session_id IS NOT NULL AND r.blocked = 0 THEN '1'"
                sql &= vbCrLf & "         -- session is idle but has an open tran and is blocking others"
                sql &= vbCrLf & "         WHEN r.spid IS NULL THEN '1'"
                sql &= vbCrLf & "         ELSE ''"
                sql &= vbCrLf & "     END,"
                sql &= vbCrLf & "[TotalCPUMS] = s.cpu_time,"
                ' Counts every read and write as one 8 KB page, so 256 reads plus writes give
                ' 256*8/1024 = 2 MB; integer division drops any remainder.
                sql &= vbCrLf & "[TotalPhysicalMB]   = (s.reads + s.writes) * 8 / 1024,"
                ' memory_usage is counted in 8 KB pages, so 3 pages give 3*8192/1024 = 24 KB.
                sql &= vbCrLf & "[MemoryUseKB]  = s.memory_usage * 8192 / 1024,"
                sql &= vbCrLf & "[OpenTransactions] = ISNULL(r.open_tran,0),"
                sql &= vbCrLf & "[LoginTime]    = s.login_time,"
                sql &= vbCrLf & "[LastRequestStartTime] = s.last_request_start_time,"
                sql &= vbCrLf & "[HostName]     = ISNULL(s.host_name, N''),"
                sql &= vbCrLf & "[NetAddress]   = ISNULL(c.client_net_address, N''),"
                sql &= vbCrLf & "[ExecutionContextID] = ISNULL(t.exec_context_id, 0),"
                sql &= vbCrLf & "[RequestID] = ISNULL(r.request_id, 0),"
                sql &= vbCrLf & "[WorkloadGroup] = N''"
                sql &= vbCrLf & "FROM sys.dm_exec_sessions s LEFT OUTER JOIN sys.dm_exec_connections c ON (s.session_id = c.session_id)"
                sql &= vbCrLf & "LEFT OUTER JOIN sys.sysprocesses r ON (s.session_id = r.spid)"
                sql &= vbCrLf & "LEFT OUTER JOIN sys.dm_os_tasks t ON (r.spid = t.session_id AND r.request_id = t.request_id)"
                sql &= vbCrLf & "LEFT OUTER JOIN"
                sql &= vbCrLf & "("
                sql &= vbCrLf & "    -- In some cases (e.g. parallel queries, also waiting for a worker), one thread can be flagged as"
                sql &= vbCrLf & "    -- waiting for several different threads.  This will cause that thread to show up in multiple rows"
                sql &= vbCrLf & "    -- in our grid, which we don't want.  Use ROW_NUMBER to select the longest wait for each thread,"
                sql &= vbCrLf & "    -- and use it as representative of the other wait relationships this thread is involved in."
                ' ROW_NUMBER restarts at 1 for each waiting task address, and the longest wait
                ' comes first; only that row passes the row_num = 1 join condition.
                sql &= vbCrLf & "    SELECT *, ROW_NUMBER() OVER (PARTITION BY waiting_task_address ORDER BY wait_duration_ms DESC) AS row_num"
                sql &= vbCrLf & "    FROM sys.dm_os_waiting_tasks"
                sql &= vbCrLf & ") w ON (t.task_address = w.waiting_task_address) AND w.row_num = 1"
                ' One row per blocking session, however many requests it blocks.
                sql &= vbCrLf & "LEFT OUTER JOIN (SELECT blocking_session_id, MIN(session_id) AS session_id FROM sys.dm_exec_requests GROUP BY blocking_session_id) r2 ON (r.spid = r2.blocking_session_id)"
                sql &= vbCrLf & "WHERE s.login_name not in ('sa','NT AUTHORITY\SYSTEM')  -- no sys internal"
                sql &= vbCrLf & "AND r.dbid not in (1,2,3,4)  -- master, temp, model, msdb"
                sql &= vbCrLf & "ORDER BY s.session_id;"


        End Select
        Return New SQlQueryInfo(sql, "ActivityMonitor")

    End Function


    ''' <summary>
    ''' Returns, for each user table in the current database, every index or heap row joined to its
    ''' partitions, allocation units, filegroup and physical files. size is in bytes:
    ''' total_pages*8*1024, so 10 pages give 81920. A table can appear more than once, once per
    ''' allocation unit and data file.
    ''' </summary>
    Public Shared Function TableInfo(ByVal type As ConnectionType) As SQlQueryInfo
        Dim sql As String = ""
        Select Case type
            Case ConnectionType.MSSQL, ConnectionType.Azure_SQL
                sql = "select OBJECT_NAME(si.id)as name,si.name as indexname,mf.name as filename,mf.physical_name,ds.name,au.type_desc,si.rowcnt,au.total_pages*8*1024 as size from"
                sql &= vbCrLf & "sys.sysindexes si join sys.partitions p on si.id=p.object_id and si.indid=p.index_id join sys.allocation_units au on p.partition_id=au.container_id"
                sql &= vbCrLf & "join sys.data_spaces ds on au.data_space_id=ds.data_space_id join sys.master_files mf on ds.data_space_id=mf.data_space_id"
                ' is_ms_shipped=0 keeps tables created by users and drops ones shipped with the
                ' server.
                sql &= vbCrLf & "where si.id in (select object_id from sys.tables where is_ms_shipped=0)"
                ' sys.master_files covers every database, so this filter keeps only the files of
                ' the database the connection is using.
                sql &= vbCrLf & "and mf.database_id=DB_ID()"
                sql &= vbCrLf & "order by 1"

        End Select
        Return New SQlQueryInfo(sql, "TableInfo")
    End Function

    ''' <summary>
    ''' Returns the 25 cached statements with the largest total elapsed time, with timings in
    ''' seconds and CPU versus waiting shares as percentages.
    ''' </summary>
    Public Shared Function LongSQLDuration(ByVal type As ConnectionType) As SQlQueryInfo
        Dim sql As String = ""
        Select Case type
            Case ConnectionType.MSSQL, ConnectionType.Azure_SQL
                ' Reading under READ UNCOMMITTED takes no shared locks, so the report does not
                ' wait behind other sessions' writes.
                sql = "SET TRANSACTION ISOLATION LEVEL READ UNCOMMITTED" & vbCrLf
                sql &= "SELECT TOP 25" & vbCrLf
                ' Elapsed times are in microseconds, so dividing by 1000000.0 gives seconds:
                ' 2500000 becomes 2.50.
                sql &= "CAST(qs.total_elapsed_time / 1000000.0 AS DECIMAL(28, 2))" & vbCrLf
                sql &= "AS [TotalDurationS]" & vbCrLf
                ' CPU is worker time as a percent of elapsed time and Waiting is the rest; 300
                ' worker out of 1000 elapsed gives CPU 30.00 and Waiting 70.00.
                sql &= ", CAST(qs.total_worker_time * 100.0 / qs.total_elapsed_time" & vbCrLf
                sql &= "AS DECIMAL(28, 2)) AS [CPU]" & vbCrLf
                sql &= ", CAST((qs.total_elapsed_time - qs.total_worker_time)* 100.0 /" & vbCrLf
                sql &= "qs.total_elapsed_time AS DECIMAL(28, 2)) AS [Waiting]" & vbCrLf
                sql &= ", qs.execution_count" & vbCrLf
                sql &= ", CAST(qs.total_elapsed_time / 1000000.0 / qs.execution_count" & vbCrLf
                sql &= "AS DECIMAL(28, 2)) AS [AverageDurationS]" & vbCrLf
                ' Statement offsets are byte positions in UTF-16 text, hence the halving and the
                ' +1 for SUBSTRING's one-based start. Example: start 20 and end 59 give a start
                ' character of 11 and a length of 39/2+1 = 20. An end of -1 means the statement
                ' runs to the end of the batch.
                sql &= ", SUBSTRING (qt.text,(qs.statement_start_offset/2) + 1," & vbCrLf
                sql &= "((CASE WHEN qs.statement_end_offset = -1" & vbCrLf
                sql &= "THEN LEN(CONVERT(NVARCHAR(MAX), qt.text)) * 2" & vbCrLf
                sql &= "ELSE qs.statement_end_offset" & vbCrLf
                sql &= "END - qs.statement_start_offset)/2) + 1) AS [IndividualQuery]" & vbCrLf
                sql &= ", qt.text AS [ParentQuery]" & vbCrLf
                sql &= ", DB_NAME(qt.dbid) AS DatabaseName" & vbCrLf
                sql &= ", qp.query_plan" & vbCrLf
                sql &= "FROM sys.dm_exec_query_stats qs" & vbCrLf
                sql &= "CROSS APPLY sys.dm_exec_sql_text(qs.sql_handle) as qt" & vbCrLf
                sql &= "CROSS APPLY sys.dm_exec_query_plan(qs.plan_handle) qp" & vbCrLf
                ' Excluding zero elapsed time keeps the percentage and average divisions above
                ' from dividing by zero.
                sql &= "WHERE qs.total_elapsed_time > 0" & vbCrLf
                sql &= "ORDER BY qs.total_elapsed_time DESC"
        End Select
        Return New SQlQueryInfo(sql, "LongSQLDuration")

    End Function
    ''' <summary>
    ''' Ranks statements used more than five times in the last month by average logical I/O, then by
    ''' average CPU time. The averages divide by execution_count, which the WHERE clause keeps above
    ''' 5, so they never divide by zero.
    ''' </summary>
    Public Shared Function ExpensiveSQLs(ByVal type As ConnectionType) As SQlQueryInfo
        Dim sql As String = ""
        Select Case type
            Case ConnectionType.MSSQL, ConnectionType.Azure_SQL
                sql = "DECLARE @MinExecutions int;" & vbCrLf
                ' @MinExecutions is a strict lower bound, so a statement needs at least 6
                ' executions to be listed.
                sql &= "SET @MinExecutions = 5" & vbCrLf
                sql &= "SELECT EQS.total_worker_time AS TotalWorkerTime" & vbCrLf
                sql &= "      ,EQS.total_logical_reads + EQS.total_logical_writes AS TotalLogicalIO" & vbCrLf
                sql &= "      ,EQS.execution_count As ExeCnt" & vbCrLf
                sql &= "      ,EQS.last_execution_time AS LastUsage" & vbCrLf
                sql &= "      ,EQS.total_worker_time / EQS.execution_count as AvgCPUTimeMiS" & vbCrLf
                sql &= "      ,(EQS.total_logical_reads + EQS.total_logical_writes) / EQS.execution_count " & vbCrLf
                sql &= "       AS AvgLogicalIO" & vbCrLf
                sql &= "      ,DB.name AS DatabaseName" & vbCrLf
                sql &= "      ,SUBSTRING(EST.text" & vbCrLf
                ' Uses the same byte-to-character offset conversion as LongSQLDuration, halving
                ' the offsets and adding 1 to the start.
                sql &= "                ,1 + EQS.statement_start_offset / 2" & vbCrLf
                sql &= "                ,(CASE WHEN EQS.statement_end_offset = -1 " & vbCrLf
                sql &= "                       THEN LEN(convert(nvarchar(max), EST.text)) * 2 " & vbCrLf
                sql &= "                       ELSE EQS.statement_end_offset END " & vbCrLf
                sql &= "                 - EQS.statement_start_offset) / 2" & vbCrLf
                sql &= "                ) AS SqlStatement" & vbCrLf
                sql &= "      -- Optional with Query plan; remove comment to show, but then the query takes !!much longer time!!" & vbCrLf
                sql &= "      --,EQP.[query_plan] AS [QueryPlan]" & vbCrLf
                sql &= "FROM sys.dm_exec_query_stats AS EQS" & vbCrLf
                sql &= "     CROSS APPLY sys.dm_exec_sql_text(EQS.sql_handle) AS EST" & vbCrLf
                sql &= "     CROSS APPLY sys.dm_exec_query_plan(EQS.plan_handle) AS EQP" & vbCrLf
                sql &= "     LEFT JOIN sys.databases AS DB" & vbCrLf
                sql &= "         ON EST.dbid = DB.database_id     " & vbCrLf
                sql &= "WHERE EQS.execution_count > @MinExecutions" & vbCrLf
                ' last_execution_time must fall within one calendar month before the server's
                ' current time.
                sql &= "      AND EQS.last_execution_time > DATEADD(MONTH, -1, GETDATE())" & vbCrLf
                sql &= "ORDER BY AvgLogicalIo DESC" & vbCrLf
                sql &= "        ,AvgCPUTimeMiS DESC" & vbCrLf

        End Select
        Return New SQlQueryInfo(sql, "ExpensiveSQLs")

    End Function

    ''' <summary>
    ''' Calls the msdb job procedure with execution status 1, which limits the listing to jobs that
    ''' are executing now.
    ''' </summary>
    Public Shared Function RunningSQLJobs(ByVal type As ConnectionType) As SQlQueryInfo
        Dim sql As String = ""
        Select Case type
            Case ConnectionType.MSSQL, ConnectionType.Azure_SQL
                sql = "exec msdb..sp_help_job @Execution_status = 1" & vbCrLf
        End Select
        Return New SQlQueryInfo(sql, "RunningSQLJobs")
    End Function

    ''' <summary>
    ''' Runs sp_spaceused once per user table and gathers the results into #spaceused. Tables are
    ''' named as schema.name, so tables with the same name in different schemas are measured
    ''' separately. The results are then sorted by reserved space, largest first.
    ''' </summary>
    Public Shared Function TableSize(ByVal type As ConnectionType) As SQlQueryInfo
        Dim sql As String = ""
        Select Case type
            Case ConnectionType.MSSQL, ConnectionType.Azure_SQL
                sql = "create table #spaceused(name varchar(1000),rows integer,reserved varchar(100)," & vbCrLf
                sql &= "data varchar(100),index_size varchar(100),unused varchar(100))" & vbCrLf
                ' SELECT INTO creates #tbllist from user objects (type 'u'), keeping schema_id so
                ' that the schema-qualified name can be rebuilt in the loop.
                sql &= "select name,schema_id into #tbllist from sys.objects where type='u' order by name" & vbCrLf
                sql &= "--select * from #tbllist" & vbCrLf
                sql &= "declare @tblname varchar(1000)" & vbCrLf
                sql &= "declare @fulltblname varchar(1000)" & vbCrLf
                ' Primes the variables before the loop, so the first pass already has a table to
                ' measure.
                sql &= "select @fulltblname=schema_name(schema_id)+'.'+name,@tblname=name from #tbllist" & vbCrLf
                ' Each pass measures one table and deletes it by schema and name from #tbllist,
                ' so the loop ends when the list is empty; the SELECT that assigns the variables
                ' keeps one row's values when several rows match.
                sql &= "while exists(select name from #tbllist)" & vbCrLf
                sql &= "begin" & vbCrLf
                sql &= "    insert into #spaceused exec sp_spaceused @fulltblname" & vbCrLf
                sql &= "    delete from #tbllist where schema_name(schema_id)+'.'+name = @fulltblname" & vbCrLf
                sql &= "    select @fulltblname=schema_name(schema_id)+'.'+name,@tblname=name from #tbllist" & vbCrLf
                sql &= StrDup(7, vbTab) & "End" & vbCrLf
                ' reserved is text such as '1234 KB'. charindex finds the space at 5, and
                ' substring from 0 with length 5 yields '1234', so the sort is numeric and not
                ' alphabetical.
                sql &= "select * from #spaceused order by convert(integer,substring(reserved,0,charindex(' ',reserved)))desc" & vbCrLf
                ' Dropping both temp tables lets the batch run again on the same connection;
                ' otherwise CREATE TABLE and SELECT INTO would fail because the tables already
                ' exist.
                sql &= "drop table #spaceused" & vbCrLf
                sql &= "drop table #tbllist" & vbCrLf

        End Select
        Return New SQlQueryInfo(sql, "TableSize")
    End Function

    ''' <summary>
    ''' Lists only requests that are currently waiting on something, together with their session's
    ''' host and login and the text of the batch.
    ''' </summary>
    Public Shared Function OpenSQLs(ByVal type As ConnectionType) As SQlQueryInfo
        Dim sql As String = ""
        Select Case type
            Case ConnectionType.MSSQL, ConnectionType.Azure_SQL
                sql = "Select req.session_id" & vbCrLf
                sql &= "       ,blocking_session_id" & vbCrLf
                sql &= "       ,ses.host_name" & vbCrLf
                sql &= "       ,DB_NAME(req.database_id) AS DB_NAME" & vbCrLf
                sql &= "       ,ses.login_name" & vbCrLf
                sql &= "       ,req.status" & vbCrLf
                sql &= "       ,req.command" & vbCrLf
                sql &= "       ,req.start_time" & vbCrLf
                sql &= "       ,req.cpu_time" & vbCrLf
                ' Elapsed time is in milliseconds, so 4500 becomes 4.5 seconds.
                sql &= "       ,req.total_elapsed_time / 1000.0 AS total_elapsed_time" & vbCrLf
                sql &= "       ,req.command" & vbCrLf
                sql &= "       ,req.wait_type" & vbCrLf
                sql &= "       ,sqltext.text" & vbCrLf
                sql &= "FROM    sys.dm_exec_requests req" & vbCrLf
                ' sql_handle is unqualified and resolves to the request's handle, since it is the
                ' only joined source with that column at this point.
                sql &= "CROSS APPLY sys.dm_exec_sql_text(sql_handle) AS sqltext" & vbCrLf
                sql &= "JOIN    sys.dm_exec_sessions ses" & vbCrLf
                sql &= "        ON ses.session_id = req.session_id" & vbCrLf
                sql &= "WHERE req.wait_type IS NOT NULL"
        End Select
        Return New SQlQueryInfo(sql, "OpenSQLs")


    End Function

    ''' <summary>
    ''' Measures CPU and physical I/O per process over about two seconds. It takes a snapshot of
    ''' sys.sysprocesses, waits, then subtracts the snapshot from the current counters. Each
    ''' process's share is reported as a percentage of the total change. Its own session is left out
    ''' in every step so the measurement does not count itself.
    ''' </summary>
    Public Shared Function SQLCPU(ByVal type As ConnectionType) As SQlQueryInfo
        Dim sql As String = ""
        Select Case type
            Case ConnectionType.MSSQL, ConnectionType.Azure_SQL
                sql = "-- Current IO and CPU Workload" & vbCrLf
                ' NOCOUNT suppresses the row-count messages from the SELECT INTO and the
                ' assignment query, leaving the final SELECT as the result.
                sql &= "SET NOCOUNT ON;" & vbCrLf
                sql &= "-- Clean up temp table, if still exists." & vbCrLf
                ' A #processes table left over from an earlier run on the same connection would
                ' make SELECT INTO fail, so it is dropped first.
                sql &= "IF NOT OBJECT_ID('tempdb..#processes') IS NULL" & vbCrLf
                sql &= "    DROP TABLE #processes;" & vbCrLf
                sql &= "-- Create snapshot of current processes in a temp table" & vbCrLf
                sql &= "Select PRC.spid" & vbCrLf
                sql &= "      ,PRC.login_time" & vbCrLf
                sql &= "      ,PRC.ecid" & vbCrLf
                sql &= "      ,PRC.[sid]" & vbCrLf
                sql &= "      ,PRC.cpu" & vbCrLf
                sql &= "      ,PRC.physical_io" & vbCrLf
                sql &= "INTO #processes" & vbCrLf
                sql &= "FROM sys.sysprocesses AS PRC" & vbCrLf
                sql &= "WHERE PRC.spid <> @@SPID; -- Exclude own process" & vbCrLf
                sql &= "-- Wait a few seconds before comparing snapshot" & vbCrLf
                sql &= "-- with current processes" & vbCrLf
                sql &= "WAITFOR DELAY '00:00:02';  -- 2 seconds" & vbCrLf
                sql &= "--  total difference to calculate percentage values." & vbCrLf
                sql &= "DECLARE @cpuDiff int, @ioDiff int;" & vbCrLf
                ' Totals the change across all matched processes; these totals are the
                ' denominators for the per-row percentages below.
                sql &= "SELECT @cpuDiff = SUM(ACT.cpu - SNP.cpu)" & vbCrLf
                sql &= "      ,@ioDiff = SUM(ACT.physical_io - SNP.physical_io)" & vbCrLf
                sql &= "FROM sys.sysprocesses AS ACT" & vbCrLf
                sql &= "     INNER JOIN #processes AS SNP" & vbCrLf
                sql &= "         ON ACT.spid = SNP.spid" & vbCrLf
                sql &= "            AND ACT.[sid] = SNP.[sid]" & vbCrLf
                sql &= " WHERE ACT.spid <> @@SPID -- Exclude own process" & vbCrLf
                ' Keeps only rows with execution context id 0 or 1, so each parallel subthread of
                ' a process is not added as a separate row.
                sql &= "      AND SNP.ecid <= 1    " & vbCrLf
                sql &= "-- Join snapshot and current process to  delta values." & vbCrLf
                sql &= "SELECT ACT.cpu - SNP.cpu AS CpuDiff" & vbCrLf
                sql &= "      ,ACT.physical_io - SNP.physical_io AS IoDiff" & vbCrLf
                ' The CASE guards against a zero total. With @cpuDiff 200 and a process delta of
                ' 50, Cpu is 100.0*50/200 = 25.00.
                sql &= "      ,CASE WHEN @cpuDiff = 0.0 THEN 0.0" & vbCrLf
                sql &= "            ELSE CONVERT(decimal(10, 2), 100.0 * (ACT.cpu - SNP.cpu) / @cpuDiff)" & vbCrLf
                sql &= "            END AS [Cpu]" & vbCrLf
                sql &= "      ,CASE WHEN @ioDiff = 0 THEN 0.0" & vbCrLf
                sql &= "            ELSE CONVERT(decimal(10, 2), 100.0 * (ACT.physical_io - SNP.physical_io) / @ioDiff)" & vbCrLf
                sql &= "            END AS [IO]" & vbCrLf
                sql &= "      ,ACT.spid AS Spid" & vbCrLf
                sql &= "      ,ACT.waitresource AS WaitResource" & vbCrLf
                sql &= "      ,DB.name AS DataBaseName" & vbCrLf
                sql &= "      ,ACT.hostname AS HostName" & vbCrLf
                sql &= "      ,ACT.[program_name] AS ProgramName" & vbCrLf
                sql &= "      ,ACT.loginame AS LoginName" & vbCrLf
                sql &= "      ,ACT.cmd AS Command" & vbCrLf
                sql &= "      ,EST.[text] AS SQLStatement" & vbCrLf
                sql &= "FROM sys.sysprocesses AS ACT" & vbCrLf
                sql &= "     INNER JOIN #processes AS SNP" & vbCrLf
                sql &= "         ON ACT.spid = SNP.spid" & vbCrLf
                sql &= "            AND ACT.[sid] = SNP.[sid]" & vbCrLf
                ' Matching on login_time as well means a spid reused by a new login during the
                ' wait is not compared with the old snapshot row.
                sql &= "            AND ACT.login_time = SNP.login_time" & vbCrLf
                sql &= "     LEFT JOIN sys.databases AS DB" & vbCrLf
                sql &= "         ON ACT.dbid = DB.database_id" & vbCrLf
                sql &= "     CROSS APPLY sys.dm_exec_sql_text(ACT.sql_handle) AS EST" & vbCrLf
                sql &= "WHERE ACT.spid <> @@SPID -- Exclude own process" & vbCrLf
                sql &= "      AND SNP.ecid <= 1" & vbCrLf
                ' Processes with no CPU or I/O change during the interval are left out.
                sql &= "      AND ((ACT.cpu - SNP.cpu) > 0" & vbCrLf
                sql &= "           OR" & vbCrLf
                sql &= "           (ACT.physical_io - SNP.physical_io) > 0" & vbCrLf
                sql &= "          )" & vbCrLf
                ' Orders by the combined CPU and I/O change, largest first.
                sql &= "ORDER BY ACT.cpu - SNP.cpu" & vbCrLf
                sql &= "       + ACT.physical_io - SNP.physical_io DESC;" & vbCrLf
                sql &= "-- Clean up temp table" & vbCrLf
                sql &= "DROP TABLE #processes;" & vbCrLf
        End Select
        Return New SQlQueryInfo(sql, "SQLCPU")

    End Function

    ''' <summary>
    ''' Counts sysprocesses rows per database and login. dbid &gt; 0 skips rows with no database, so
    ''' across all groups the counts add up to what TotalOpenConnections returns when run at the
    ''' same moment.
    ''' </summary>
    Public Shared Function OpenConnectionsPerDB(ByVal type As ConnectionType) As SQlQueryInfo
        Dim sql As String = ""
        Select Case type
            Case ConnectionType.MSSQL, ConnectionType.Azure_SQL
                sql = "SELECT " & vbCrLf
                sql &= "DB_NAME(dbid) as DBName, " & vbCrLf
                sql &= "COUNT(dbid) as NumberOfConnections," & vbCrLf
                sql &= "loginame as LoginName" & vbCrLf
                sql &= "FROM sys.sysprocesses" & vbCrLf
                sql &= "WHERE dbid > 0" & vbCrLf
                sql &= "GROUP BY dbid, loginame"
        End Select
        Return New SQlQueryInfo(sql, "OpenConnectionsPerDB")
    End Function
    ''' <summary>
    ''' Uses the same filter as OpenConnectionsPerDB but returns a single total.
    ''' </summary>
    Public Shared Function TotalOpenConnections(ByVal type As ConnectionType) As SQlQueryInfo
        Dim sql As String = ""
        Select Case type
            Case ConnectionType.MSSQL, ConnectionType.Azure_SQL
                sql = "SELECT " & vbCrLf
                sql &= "COUNT(dbid) as TotalConnections" & vbCrLf
                sql &= "FROM sys.sysprocesses" & vbCrLf
                sql &= "WHERE dbid > 0"
        End Select
        Return New SQlQueryInfo(sql, "TotalOpenConnections")
    End Function


    ''' <summary>
    ''' Returns one row with one column: the server's version string.
    ''' </summary>
    Public Shared Function ServerVersion(ByVal type As ConnectionType) As SQlQueryInfo
        Dim sql As String = ""
        Select Case type
            Case ConnectionType.MSSQL, ConnectionType.Azure_SQL
                sql = "Select @@version"
        End Select
        Return New SQlQueryInfo(sql, "ServerVersion")
    End Function


    ''' <summary>
    ''' Lists indexes in the current database whose average fragmentation is above 30 percent. NULL
    ''' arguments to dm_db_index_physical_stats select all objects, indexes and partitions, and the
    ''' default scan mode. Table names are bracketed as [schema].[table], and the trailing
    ''' alternative sort is only an SQL comment.
    ''' </summary>
    Public Shared Function IndexFragmentation(ByVal type As ConnectionType) As SQlQueryInfo
        Dim sql As String = ""
        Select Case type
            Case ConnectionType.MSSQL, ConnectionType.Azure_SQL
                sql = "SELECT '[' + s.name + '].[' + tab.name + ']' AS TableName," & vbCrLf
                sql &= "ind.name AS IndexName, indexstats.index_type_desc AS IndexType," & vbCrLf
                sql &= "indexstats.avg_fragmentation_in_percent" & vbCrLf
                sql &= "FROM sys.dm_db_index_physical_stats(DB_ID(), NULL, NULL, NULL, NULL) indexstats" & vbCrLf
                sql &= "INNER JOIN sys.indexes ind  ON ind.object_id = indexstats.object_id AND ind.index_id = indexstats.index_id" & vbCrLf
                sql &= "INNER JOIN sys.tables as tab on ind.object_id = tab.object_id" & vbCrLf
                sql &= "inner join sys.schemas as s on tab.schema_id = s.schema_id" & vbCrLf
                sql &= "WHERE indexstats.avg_fragmentation_in_percent > 30" & vbCrLf
                sql &= "ORDER BY TableName --indexstats.avg_fragmentation_in_percent DESC"
        End Select
        Return New SQlQueryInfo(sql, "IndexFragmentation")


    End Function




End Class

''' <summary>
''' Pairs a SQL text with a label; DBStatement sets the label to the generating function's name.
''' </summary>
Public Class SQlQueryInfo
    Public Property Query As String
    Public Property TableName As String
    Public Sub New()

    End Sub
    Public Sub New(sql As String)
        Me.Query = sql

    End Sub
    Public Sub New(sql As String, tableName As String)
        ' Chains to the one-argument constructor so that Query is set in one place before
        ' TableName is assigned.
        Me.New(sql)
        Me.TableName = tableName
    End Sub
End Class
''' <summary>
''' Wraps a BaseTest for display. Both the displayed text and the tooltip fall back to an empty
''' string when no test is assigned, so an empty item can still be shown.
''' </summary>
Public Class SQLTestListBoxItem
    Public Property SQLTest As BaseTest
    ''' <summary>
    ''' The display text is the test's Name.
    ''' </summary>
    Public Overrides Function ToString() As String
        If SQLTest IsNot Nothing Then
            Return SQLTest.Name
        Else
            Return ""
        End If
    End Function
    ''' <summary>
    ''' The tooltip is the test's Info.
    ''' </summary>
    Public ReadOnly Property ToolTip As String
        Get
            If SQLTest IsNot Nothing Then
                Return SQLTest.Info
            Else
                Return ""
            End If
        End Get
    End Property

End Class
