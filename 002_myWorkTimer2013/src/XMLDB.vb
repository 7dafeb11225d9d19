''' <summary>
''' Keeps a DataSet named WTTables holding a "Worktimer" table with one row per day, stored as an
''' XML file with its schema embedded. CreateDB or LoadDB has to run first: each records the file
''' path and assigns _MyDataSet, which Add and Save then use. If either is called before that, the
''' null DataSet makes Add do nothing and Save return False. Add works out the time worked and how
''' it differs from a default day length, then writes formatted text into the row for that date, or
''' into a new row. GetIntDate supplies the integer date key. Changes stay in memory until Save
''' writes the whole DataSet back to the same path.
''' </summary>
Public Class XMLDB

    ''' <summary>
    ''' These fields are the state shared by every method and are set only by CreateDB and LoadDB.
    ''' </summary>
    Public _MyDataSet As DataSet
    Dim _MyFileName As String

    Sub New()

    End Sub

    Function CreateDB(DBFileName As String) As Boolean
        'Wenn neue Dateien angelegt werden sollen
        Try

            'speichern des Dateinamens
            _MyFileName = DBFileName

            'Erstellen eines neuen DataSet
            Dim ds As DataSet

            'Erstellen einer neuen Tabelle "Worktimer"
            Dim dt As DataTable = New DataTable("Worktimer")
            With dt
                ' Date holds the integer from GetIntDate, so 5 March 2013 is stored as 20130305.
                ' Every other column is a string, so times are kept as preformatted text.
                .Columns.Add("Date", Type.GetType("System.Int32"))
                .Columns.Add("Start", Type.GetType("System.String"))
                .Columns.Add("End", Type.GetType("System.String"))
                .Columns.Add("Pause", Type.GetType("System.String"))
                .Columns.Add("CalcTime", Type.GetType("System.String"))
                .Columns.Add("CalcTimeDec", Type.GetType("System.String"))
                .Columns.Add("AddTime", Type.GetType("System.String"))
                .Columns.Add("AddTimeDec", Type.GetType("System.String"))
                .Columns.Add("Description", Type.GetType("System.String"))
            End With

            'Einfügen der Tabelle in das DataSet
            ds = New DataSet("WTTables")
            ds.Tables.Add(dt)

            ' If writing the file fails, the method returns False, but the DataSet is still
            ' assigned below, so Add and a later Save can still work in memory.
            Try
                'Schreiben des DataSets in eine XML-Datei
                ds.WriteXml(DBFileName, XmlWriteMode.WriteSchema)
                CreateDB = True
            Catch ex As Exception
                CreateDB = False
            End Try

            'Übergabe DataSet an DB
            _MyDataSet = ds

        Catch ex As Exception
            CreateDB = False
        End Try

    End Function

    Function LoadDB(DBFileName As String) As Boolean
        Try
            'speichern des Dateinamens
            _MyFileName = DBFileName

            'Erstellen eines neuen DataSet
            Dim ds As DataSet
            ds = New DataSet("WTTables")
            ' ReadSchema restores the schema written by CreateDB and Save, so Date comes back as
            ' Int32 and the table name matches the lookups in Add.
            ds.ReadXml(DBFileName, XmlReadMode.ReadSchema)

            'Übergabe DataSet an DB
            _MyDataSet = ds
            LoadDB = True
        Catch ex As Exception
            LoadDB = False
        End Try

    End Function

    Function Save() As Boolean
        'Speichern der XML Datei nach der Bearbeitung
        Try
            ' This overwrites the file at the path recorded by the last CreateDB or LoadDB.
            _MyDataSet.WriteXml(_MyFileName, XmlWriteMode.WriteSchema)
            Save = True
        Catch ex As Exception
            Save = False
        End Try
    End Function

    Sub Add(myStartDate As DateTime,
            myEndDate As DateTime,
            mypause As Integer,
            MyTimeDefault As DateTime,
            myDescription As String)

        'added found Indikator
        Dim found As Boolean = False

        Try
            'Calculation of the work time and the added time
            Dim timeCalc As TimeSpan = myEndDate.AddMinutes(-mypause) - myStartDate
            Dim timeDiff As TimeSpan = New TimeSpan(MyTimeDefault.Hour, MyTimeDefault.Minute, 0)
            timeDiff = timeCalc - timeDiff

            'search if an recort for the give date is exist
            For Each row As DataRow In _MyDataSet.Tables("Worktimer").Select("DATE = '" + GetIntDate(myStartDate).ToString + "'")
                row.Item("Start") = myStartDate.ToShortTimeString
                row.Item("End") = myEndDate.ToShortTimeString
                row.Item("Pause") = mypause.ToString
                row.Item("CalcTime") = timeCalc.Hours.ToString("00") + ":" + timeCalc.Minutes.ToString("00")
                ' 8:15 becomes 8 + 15/60 = 8.25, which is formatted as "08.25".
                row.Item("CalcTimeDec") = (timeCalc.Hours + timeCalc.Minutes / 60).ToString("00.00")
                ' The sign is added by hand because a negative span has negative Hours and
                ' Minutes. For example, -0:30 becomes "-00:30", while the decimal form on the next
                ' line keeps the sign itself and gives "-00.50".
                row.Item("AddTime") = If(timeDiff < TimeSpan.Zero, "-", "") + Math.Abs(timeDiff.Hours).ToString("00") + ":" + Math.Abs(timeDiff.Minutes).ToString("00")
                row.Item("AddTimeDec") = (timeDiff.Hours + timeDiff.Minutes / 60).ToString("00.00")
                row.Item("Description") = myDescription
                found = True
            Next row

            'Create a new row 
            Try
                If Not found Then
                    ' The values follow the column order defined in CreateDB.
                    _MyDataSet.Tables("Worktimer").Rows.Add(
                    GetIntDate(myStartDate),
                    myStartDate.ToShortTimeString,
                    myEndDate.ToShortTimeString,
                    mypause.ToString,
                    timeCalc.Hours.ToString("00") + ":" + timeCalc.Minutes.ToString("00"),
                    (timeCalc.Hours + timeCalc.Minutes / 60).ToString("00.00"),
                    If(timeDiff < TimeSpan.Zero, "-", "") + Math.Abs(timeDiff.Hours).ToString("00") + ":" + Math.Abs(timeDiff.Minutes).ToString("00"),
                    (timeDiff.Hours + timeDiff.Minutes / 60).ToString("00.00"),
                    myDescription)
                End If
            Catch ex As Exception

            End Try


        Catch ex As Exception
            found = False
        End Try


    End Sub


    ''' <summary>
    ''' The result is year*10000 + month*100 + day, so sorting the integers sorts the dates.
    ''' </summary>
    Public Function GetIntDate(MyDate As Date) As Integer
        'Bildung einer laufenden integer Date
        Dim iReturn As Integer = 0

        Try
            'Jahr bilden
            iReturn = MyDate.Year * 10000

            'Monat addieren
            iReturn += MyDate.Month * 100

            'Tag addieren
            iReturn += MyDate.Day

        Catch ex As Exception
            iReturn = 0
        End Try

        'Rückgabe int Date
        Return iReturn

    End Function


    Public Enum Wttype
        Init = 0
        System = 1
        Manual = 2
    End Enum

End Class
