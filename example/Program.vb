''' <summary>
''' An example of a program that uses the libraries: it hands in its application (CallerApplication) as
''' CERPApplication.Instance, connects to the content database on the SQL Server stand-in and runs a few jobs
''' of parts 001 and 002 on its own input, printing their output.
''' usage: LibraryCaller.exe "connection string of the content database"; the mail goes to the SMTP server of
''' MAIL_HOST and MAIL_SMTP_PORT (tools/example.sh sets all of them).
''' </summary>
Module Program

    Sub Main(args As String())
        Dim folder As String = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath, "librarycaller")).FullName
        CERPTracing.Initialize("LibraryCaller", folder)
        Dim csb As New SqlClient.SqlConnectionStringBuilder(args(0))
        ' the version of the schema is checked by the program's own database class (the console's ApplicationDatabase)
        Dim db As New CERPSqlDatabase With {.IgnoreVersionConflict = True, .DatabaseIsIntegratedSecurity = False, .DatabaseUser = csb.UserID, .DatabasePassword = csb.Password, .ServerName = csb.DataSource, .DatabaseName = csb.InitialCatalog}
        ' the database checks the server and its version in the background; its status comes through the message loop
        Dim until As Date = Now.AddSeconds(30)
        Do Until db.ServerStatus = CERPSqlDatabase.ServerState.Connected OrElse Now > until
            Application.DoEvents()
            Threading.Thread.Sleep(100)
        Loop
        Console.WriteLine("Database {0}: {1}", db.DatabaseFullname, db.ServerStatus)
        ' the value lists that the libraries read: the users, and the categories of the activities
        Dim users As CERPSqlDataObject = db.GetData("select id, usersystemname, username, username as username_full_readable from cerp_admin.cerpuser")
        Dim user As DataRow = users.GetFirstTableSelect.First(Function(r) r("usersystemname").ToString = csb.UserID)
        Dim app As New CallerApplication(db, New UserInfo With {.ID = CInt(user("id")), .UserSystemName = csb.UserID, .UsernameFull = user("username").ToString})
        app.ValueLists("user") = users
        app.ValueLists("activitiescategories") = db.GetData("select 1 as id, 1 as activitytype, 1 as isdefault, 'Notiz' as category")
        CERPApplication.Instance = app

        ' an ACPL script, with a value of the caller in its environment
        Dim env As ACPL.Environment = app.GetACPLEnvironment()
        env.AddObject(ACPL.Environment.ACPLObjectScopes.CurrentContext, New ACPLValue("menge", "Menge", 12, ACPLValue.ValueTypes.Integer), "")
        Dim script As New ACPL.Program(env, ACPL.Program.ProgramTypes.ACPL) With {.ProgramCode =
            "PROGRAM Preis; var n : int; BEGIN n := GETOBJECTVALUE(""menge""); WRITELN(INTTOSTR(n) + "" Paletten zu 35 = "" + INTTOSTR(n * 35)); END."}
        env.Run(script)
        Console.Write("ACPL: " & env.Output.ToString)

        ' a mail to the local mail server through the mail connector, which reads its server from the content database's
        ' settings: here the caller hands it in as a preloaded setting
        db.PreloadedSettings("system.mailconnector.server") = Environment.GetEnvironmentVariable("MAIL_HOST")
        db.PreloadedSettings("system.mailconnector.server_port") = Environment.GetEnvironmentVariable("MAIL_SMTP_PORT")
        Dim mail As New Net.Mail.MailMessage("caller@localhost", "kunde@localhost", "Auftrag 4711", "Ihre Lieferung ist unterwegs.")
        Dim sent As New Threading.ManualResetEventSlim
        Call New ApplicationMailMessage(ApplicationMailMessage.BaseMailTypes.DotNetMailMessage, mail).Send(MailConnector.Modes.Background_Silent,
            Sub(m, ex)
                If m IsNot Nothing Then Console.WriteLine("Mail '{0}' to {1} through {2}: {3}", mail.Subject, mail.To, db.GetSettingValue("system.mailconnector.server"), If(ex Is Nothing, "sent", ex.Message))
                If m Is Nothing Then sent.Set()
            End Sub)
        sent.Wait(60000)

        ' a note, saved and read back
        Dim note As Activity = Activity.CreateActivity(Activity.ActivityTypes.Note)
        note.Subject = "Rückruf"
        note.Text = "Kunde bittet um Rückruf wegen Auftrag 4711."
        note.Save()
        Dim loaded As Activity = Activity.LoadActivity(note.ID)
        Console.WriteLine("Note {0} ({1}, category {2}): {3}: {4}", loaded.ID, loaded.GetType.Name, loaded.CategoryID, loaded.Subject, loaded.Text)

        ' a file, checked into the file storage in the database and read back
        Dim fs As FileStorage = FileStorage.CreateFileStorage(FileStorage.FileStorageTypes.SQLInternal, "order", 4711, "")
        Dim src As String = IO.Path.Combine(folder, "lieferschein-4711.txt")
        IO.File.WriteAllText(src, "Lieferschein 4711: 12 Paletten")
        Dim stored As FileStorageFile = fs.AddSingleFile(src, "")
        Console.WriteLine("File storage '{0}' of order 4711: {1} ({2}): {3}", fs.ObjectReadableName, stored.Name, stored.UniqueId, Text.Encoding.UTF8.GetString(fs.ReadItem(stored.UniqueId.ToString)))

        ' a barcode, written into a PDF and scanned from it
        Dim code As New Barcode With {.TempFolderPath = folder}
        Dim pdf As String = IO.Path.Combine(folder, "lieferschein-4711.pdf")
        code.CreatePDFAndDrawBarcode128("LS-4711", "Lieferschein 4711", pdf)
        Console.WriteLine("Barcode in {0}: {1}", pdf, code.ExtractStringsFromBarcodes(code.ScanPDFForBarcodes(pdf)))
    End Sub

End Module
