Imports System.Configuration
Imports Npgsql

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Each test starts from this data: a CSSD outlet, a dressing kit (2 gauze pads and 1 suture set a kit),
' gauze in two batches (the later-made batch expiring first), sutures, and a bandage outside the kit.
Public Module TestData

    ''' <summary>
    ''' Truncates every fixture table in one statement and reloads the data. CASCADE also empties
    ''' any table with a foreign key to these, and production, production_ingredient,
    ''' mandatory_field and user_menu are left empty, so each test starts with no production rows.
    ''' </summary>
    Public Sub Reset()
        Execute("TRUNCATE outlet, med_category, item, kit_ingredient, item_stock, sterilization_type, production, " &
                "production_ingredient, mandatory_field, user_menu CASCADE;" &
                "INSERT INTO outlet VALUES ('C1', 'CSSD Store', 'C'), ('P1', 'Pharmacy', 'P');" &
                "INSERT INTO med_category VALUES ('MC1', 'SURGICALS'), ('MC2', 'DRESSINGS');" &
                "INSERT INTO item VALUES ('K1', 'Dressing Kit', NULL, 'MC2', 'N', 50, 60, 'B'), ('G1', 'Gauze Pad', 'GZ', 'MC2', 'Y', 0, 2, 'B')," &
                " ('S1', 'Suture Set', 'SUT', 'MC1', 'N', 0, 20, 'B'), ('B1', 'Crepe Bandage', 'CB', 'MC2', 'N', 0, 30, 'B');" &
                "INSERT INTO kit_ingredient VALUES ('K1', 'G1', 2), ('K1', 'S1', 1);" &
                "INSERT INTO item_stock VALUES ('C1', 'G1', 'GB1', '2027-06-30', 5, 1.5, 2, 'B', 1, 1, 'T1', 5, 'P', 'GRN', 'D1', '2026-01-05', 1, 'SU1')," &
                " ('C1', 'G1', 'GB2', '2027-03-31', 3, 1.25, 2, 'B', 1, 1, 'T1', 5, 'P', 'GRN', 'D2', '2026-02-05', 2, 'SU1')," &
                " ('C1', 'S1', 'SB1', '2028-01-31', 10, 12, 20, 'B', 1, 1, 'T1', 5, 'P', 'GRN', 'D3', '2026-03-05', 3, 'SU1')," &
                " ('C1', 'B1', 'BB1', '2028-05-31', 8, 25, 30, 'B', 1, 1, 'T1', 5, 'P', 'GRN', 'D4', '2026-04-05', 4, 'SU2');" &
                "INSERT INTO sterilization_type VALUES ('ST1', 'Autoclave'), ('ST2', 'ETO')")
    End Sub

    Public Sub Execute(ByVal sql As String)
        ' Runs the batch through Value and drops its scalar result; a multi-statement string is
        ' sent as one command.
        Value(sql)
    End Sub

    Public Function Value(ByVal sql As String) As Object
        ' Opens a fresh connection per call from the "CAS" connection string and closes it when
        ' the Using block ends, so no connection or transaction outlives the call.
        Using con As New NpgsqlConnection(ConfigurationManager.ConnectionStrings("CAS").ConnectionString), cmd As New NpgsqlCommand(sql, con)
            con.Open()
            ' Returns the first column of the first row, or Nothing when the command yields no
            ' rows.
            Return cmd.ExecuteScalar()
        End Using
    End Function

End Module
