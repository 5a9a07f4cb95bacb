Imports System.IO
Imports Xunit

''' <summary>
''' The Query trigger's two checks through modQuery.TriggerQuery, on a MariaDB table (MySQL driver,
''' .ci/services.d/mariadb.sh) and on a delimited text file with its schema.ini (Text driver).
''' </summary>
Public Class QueryTests

    Private Const Orders As String = "trig047_orders"

    Public Sub New()
        MySqlRun("DROP TABLE IF EXISTS " & Orders,
                 "CREATE TABLE " & Orders & " (id INT PRIMARY KEY, status VARCHAR(20), amount INT)",
                 "INSERT INTO " & Orders & " VALUES (1, 'closed', 10), (2, 'open', 20), (3, 'open', 30)")
    End Sub

    <Fact>
    Public Sub NumrecOnMariaDbComparesTheRowCount()
        Dim query As String = "SELECT id FROM " & Orders & " WHERE status = 'open';"
        Using trigger As triggerQuery.comClass = NewTrigger()
            Assert.True(triggerQuery.modQuery.TriggerQuery(Numrec(MySqlData(query), "EQ", 2)), ErrorMessage(trigger))
            Assert.False(triggerQuery.modQuery.TriggerQuery(Numrec(MySqlData(query), "EQ", 3)))
            Assert.True(triggerQuery.modQuery.TriggerQuery(Numrec(MySqlData(query), "LE", 2)))
            Assert.False(triggerQuery.modQuery.TriggerQuery(Numrec(MySqlData(query), "GE", 3)))
            ' a new row is seen on the next poll
            MySqlRun("INSERT INTO " & Orders & " VALUES (4, 'open', 40)")
            Assert.True(triggerQuery.modQuery.TriggerQuery(Numrec(MySqlData(query), "GE", 3)), ErrorMessage(trigger))
        End Using
    End Sub

    <Fact>
    Public Sub ColdataOnMariaDbChecksTheFirstOrAnyRow()
        Dim query As String = "SELECT id, status FROM " & Orders & " ORDER BY id;"
        Using trigger As triggerQuery.comClass = NewTrigger()
            Assert.False(triggerQuery.modQuery.TriggerQuery(Coldata(MySqlData(query), "status", "open", False)))
            Assert.True(triggerQuery.modQuery.TriggerQuery(Coldata(MySqlData(query), "status", "open", True)), ErrorMessage(trigger))
            Assert.True(triggerQuery.modQuery.TriggerQuery(Coldata(MySqlData(query), "status", "closed", False)))
            Assert.False(triggerQuery.modQuery.TriggerQuery(Coldata(MySqlData(query), "status", "cancelled", True)))
            Assert.Equal("", ErrorMessage(trigger).Replace(LexerMissing, "").Trim())
        End Using
    End Sub

    ''' <summary>
    ''' The Text driver reads the folder's schema.ini (as frmSchemaProperties writes it) and orders.txt; the
    ''' check applies to the rows the SELECT returns.
    ''' </summary>
    <Fact>
    Public Sub NumrecAndColdataOnATextFile()
        Dim dir As String = NewDir(Work, "text")
        File.WriteAllText(Path.Combine(dir, "schema.ini"), "[orders.txt]" & vbCrLf & "Format=Delimited(,)" & vbCrLf & "Encoding=Default" & vbCrLf &
                          "Col1=id Integer Width 4" & vbCrLf & "Col2=status Char Width 20" & vbCrLf & "Col3=amount Integer Width 6" & vbCrLf & vbCrLf)
        File.WriteAllText(Path.Combine(dir, "orders.txt"), "1,closed,10" & vbCrLf & "2,open,20" & vbCrLf & "3,open,30" & vbCrLf)
        Using trigger As triggerQuery.comClass = NewTrigger()
            Dim text = Function(query As String)
                           Dim d As String() = NewData("Text", query)
                           d(28) = "orders" : d(29) = dir
                           Return d
                       End Function
            Assert.True(triggerQuery.modQuery.TriggerQuery(Numrec(text("SELECT * FROM orders WHERE status = 'open';"), "EQ", 2)), ErrorMessage(trigger))
            Assert.False(triggerQuery.modQuery.TriggerQuery(Numrec(text("SELECT * FROM orders WHERE amount > 25;"), "GE", 2)))
            Assert.True(triggerQuery.modQuery.TriggerQuery(Coldata(text("SELECT * FROM orders WHERE amount > 15;"), "status", "open", False)))
            Assert.False(triggerQuery.modQuery.TriggerQuery(Coldata(text("SELECT * FROM orders;"), "status", "open", False)))
        End Using
    End Sub

    <Fact>
    Public Sub FailuresAreLoggedAndDoNotFire()
        Using trigger As triggerQuery.comClass = NewTrigger()
            ' a connection that fails to open does not fire, however low the count asked
            Dim wrong As String() = Numrec(MySqlData("SELECT id FROM " & Orders & ";"), "GE", 0)
            wrong(34) = "wrong"
            Assert.False(triggerQuery.modQuery.TriggerQuery(wrong))
            Assert.True(triggerQuery.modQuery.TriggerQuery(Numrec(MySqlData("SELECT id FROM " & Orders & ";"), "GE", 0)))

            Assert.False(triggerQuery.modQuery.TriggerQuery(Numrec(MySqlData("SELECT id FROM " & Orders), "GE", 0)))
            Assert.Contains("not closed by a query-terminator", ErrorMessage(trigger))

            Assert.False(triggerQuery.modQuery.TriggerQuery(Numrec(NewData("Access", "SELECT 1;"), "GE", 0)))
            Assert.Contains("unknow database driver [Access]", ErrorMessage(trigger))
        End Using
    End Sub

    ''' <summary>A workflow log that another handle holds locked: a check that logs an error still returns.</summary>
    <Fact>
    Public Sub ACheckWhoseLogFileStaysLockedStillReturns()
        Dim logFolder As String = Path.Combine(LogDir, "Daemon01", Date.Now.ToString("yyyy"), Date.Now.ToString("MM"), Date.Now.ToString("dd"))
        Directory.CreateDirectory(logFolder)
        Using trigger As triggerQuery.comClass = NewTrigger(), held As New FileStream(Path.Combine(logFolder, "WF001_Tests.log"), FileMode.OpenOrCreate, FileAccess.ReadWrite, FileShare.None)
            Dim fired As Boolean = True
            Dim check As New Threading.Thread(Sub() fired = triggerQuery.modQuery.TriggerQuery(Numrec(NewData("Access", "SELECT 1;"), "GE", 0))) With {.IsBackground = True}
            check.Start()
            Assert.True(check.Join(TimeSpan.FromSeconds(30)), "the log write waited without end")
            Assert.False(fired)
        End Using
    End Sub

    ''' <summary>
    ''' The setup dialog opens as the manager opens it (Properties) on the stored driver's page; the check is
    ''' changed and Ok pressed, and the data string comes back in SettingsRuntime's SetupData.
    ''' </summary>
    <Fact>
    Public Sub SetupFormReturnsTheDataItsFieldsProduce()
        Using trigger As triggerQuery.comClass = NewTrigger()
            Dim timer As New Windows.Forms.Timer With {.Interval = 200}
            AddHandler timer.Tick, Sub()
                                       Dim frm = TryCast(triggerQuery.modCommon.myActiveForm, triggerQuery.frmTriggerSetup)
                                       If frm Is Nothing OrElse Not frm.Visible Then Return
                                       timer.Stop()
                                       Assert.Equal("db.test:3307", frm.txtMysqlServer.Text)
                                       frm.optGE.Checked = True
                                       frm.txtNumrec.Text = "5"
                                       frm.cmdOk.PerformClick()
                                   End Sub
            timer.Start()
            Dim stored As String() = Numrec(NewData("MySQL", "SELECT id FROM orders;"), "EQ", 1)
            stored(31) = "db.test:3307" : stored(32) = "shop" : stored(33) = "reader" : stored(34) = "pw"
            trigger.Properties(String.Join("|-5-|", stored))
            timer.Dispose()
            Assert.False(CBool(trigger.SettingsRuntime.Rows(0)("SetupCanceled")))
            Dim saved As String() = Split(trigger.SettingsRuntime.Rows(0)("SetupData").ToString(), "|-5-|")
            Assert.Equal({"Query", "MySQL"}, saved.Take(2))
            Assert.Equal({"SELECT id FROM orders;", "NUMREC", "GE", "5"}, saved.Skip(17).Take(4))
            Assert.Equal({"db.test:3307", "shop", "reader", "pw"}, saved.Skip(31).Take(4))
        End Using
    End Sub

    ''' <summary>The engine loads only a registered trigger; without a licence key it stays unregistered.</summary>
    <Fact>
    Public Sub ComClassIsUnregisteredWithoutALicence()
        Using trigger As triggerQuery.comClass = NewTrigger()
            trigger.Init()
            Assert.Equal("Query", trigger.Name)
            Assert.False(trigger.Registered)
            Assert.NotNull(trigger.TriggerImageSmall)
            Assert.NotNull(trigger.TriggerImageLarge)
        End Using
    End Sub

    ''' <summary>The engine's variable tables hold a name twice: the first is kept, and none after it is lost.</summary>
    <Fact>
    Public Sub AVariableNameGivenTwiceLosesNoLaterVariable()
        Using trigger As triggerQuery.comClass = NewTrigger()
            trigger.SetVariables(Variables("A", "one", "A", "two", "B", "three"))
            trigger.SetVariablesShared(Variables("S", "four", "S", "five", "T", "six"))
            Assert.Equal("one/three/four/six", triggerQuery.modCommon.CommandInterpreter("<A>/<B>/<S>/<T>"))
        End Using
    End Sub

    ''' <summary>With variables in a group besides DEFAULT, a field's menu gives the DEFAULT variables a submenu of their own.</summary>
    <Fact>
    Public Sub DefaultVariablesGetASubmenuWhenAnotherGroupHasVariables()
        Using trigger As triggerQuery.comClass = NewTrigger()
            Dim vars As DataTable = Variables("Customer", "x", "Region", "y")
            vars.Rows(0)("varGroup") = "DEFAULT" : vars.Rows(1)("varGroup") = "SALES"
            trigger.SetVariables(vars)
            trigger.SetVariablesShared(vars)
            Dim groups As New DataTable
            groups.Columns.Add("varName") : groups.Rows.Add("DEFAULT") : groups.Rows.Add("SALES")
            trigger.SetVariableGroups(groups)
            Dim menu As Windows.Forms.ContextMenuStrip = triggerQuery.modPopupMenus.ContextPopupMenu()
            For Each entry As String In {"Variables", "Shared Variables"}
                Dim items = menu.Items.OfType(Of Windows.Forms.ToolStripMenuItem).First(Function(i) i.Text = entry).DropDownItems.OfType(Of Windows.Forms.ToolStripMenuItem).Select(Function(i) i.Text)
                Assert.Equal({"DEFAULT", "SALES"}, items.Where(Function(t) t <> "New"))
            Next
        End Using
    End Sub

    Private Shared Function Variables(ParamArray nameValue() As String) As DataTable
        Dim t As New DataTable
        For Each c As String In {"varName", "varGroup", "varValue"}
            t.Columns.Add(c, GetType(String))
        Next
        t.Columns.Add("varReadOnly", GetType(Boolean)) : t.Columns.Add("varHidden", GetType(Boolean))
        For i As Integer = 0 To nameValue.Length - 1 Step 2
            t.Rows.Add(nameValue(i), "", nameValue(i + 1), False, False)
        Next
        Return t
    End Function

    Private Const LexerMissing As String = ">>> ERROR in GetQueries: Lexer.SQL.xml not found!"

End Class
