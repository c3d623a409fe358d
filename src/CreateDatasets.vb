''' <summary>
''' Builds an in-memory DataSet named "V12Curves" with two related tables of plot curves.
''' curvesDataset first adds a schema to a "Titles" table through createTitlesTable and fills
''' fifteen rows with IDs 0 to 14. It then builds a "Data" table through createDataTable and calls
''' one private filler per curve ID, passing that ID in. Each filler appends points of the form (ID,
''' Set, Frequency, Value), and each Set number groups the points of one line in the order they are
''' added. Every member is Shared and keeps no state, so each call to curvesDataset returns a new,
''' independent DataSet.
''' </summary>
Public Class CreateDatasets
    Public Shared Function curvesDataset() As DataSet
        ' DataSetName becomes the root element name if the set is written out as XML, so readers
        ' of a saved copy depend on this exact string.
        Dim ds As New DataSet With {.DataSetName = "V12Curves"}

        ' The table is named "Titles" so callers can find it in ds.Tables by that name; the second
        ' table is found the same way under "Data".
        Dim dt As New DataTable("Titles")

        ' The columns must exist before the first NewRow, because NewRow builds its row from the
        ' table's current schema and Item("ID") on a missing column throws.
        createTitlesTable(dt)

        Dim dr As DataRow

        ' Each title row ties an ID, which the Data rows repeat, to display text, a pair of Single
        ' range bounds and a four-character unit. Rows in in/s use 0.01 to 10 and rows in mm/s use
        ' 0.1 to 100 or 1 to 1000, so each range spans a factor of 1000.
        dr = dt.NewRow
        ' IDs must stay distinct because the ID column is Unique; reusing one makes Rows.Add
        ' throw.
        dr.Item("ID") = 0
        dr.Item("Criteria") = "USBM RI 8507"
        dr.Item("Title") = "Particle Velocity Versus Frequency - USBM Limits (RI 8507, 1980)"
        dr.Item("GraphMin") = 0.01
        dr.Item("GraphMax") = 10
        dr.Item("Units") = "in/s"
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr.Item("ID") = 1
        dr.Item("Criteria") = "OSM CFR 30"
        dr.Item("Title") = "Particle Velocity Versus Frequency - OSM Limits (CFR 30, 1987)"
        dr.Item("GraphMin") = 0.01
        dr.Item("GraphMax") = 10
        dr.Item("Units") = "in/s"
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr.Item("ID") = 2
        dr.Item("Criteria") = "BS6472 (British)"
        dr.Item("Title") = "Particle Velocity Versus Frequency - BS6472 : Z Axis : Curve 60"
        dr.Item("GraphMin") = 1
        dr.Item("GraphMax") = 1000
        dr.Item("Units") = "mm/s"
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr.Item("ID") = 3
        dr.Item("Criteria") = "BS7385"
        dr.Item("Title") = "Particle Velocity Versus Frequency - BS7385 Part 2"
        dr.Item("GraphMin") = 0.1
        dr.Item("GraphMax") = 100
        dr.Item("Units") = "mm/s"
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr.Item("ID") = 4
        dr.Item("Criteria") = "Criterio de Prevenci (Spanish)"
        ' The Title is joined from literal text and Chr codes, while Criteria stays plain ASCII.
        ' Chr maps codes above 127 through the current code page, so the resulting characters
        ' depend on the machine's culture settings.
        dr.Item("Title") = "Criterio de Prevenci" & Chr(243) & "n de da " & Chr(241) & "os"
        dr.Item("GraphMin") = 0.1
        dr.Item("GraphMax") = 100
        dr.Item("Units") = "mm/s"
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr.Item("ID") = 5
        dr.Item("Criteria") = "DIN 4150-3 Tab 1"
        dr.Item("Title") = "DIN 4150-3 Tab 1"
        dr.Item("GraphMin") = 0.1
        dr.Item("GraphMax") = 100
        dr.Item("Units") = "mm/s"
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr.Item("ID") = 6
        dr.Item("Criteria") = "DGMS India (A)"
        dr.Item("Title") = "DGMS India (A)"
        dr.Item("GraphMin") = 0.1
        dr.Item("GraphMax") = 100
        dr.Item("Units") = "mm/s"
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr.Item("ID") = 7
        dr.Item("Criteria") = "DGMS India (B)"
        dr.Item("Title") = "DGMS India (B)"
        dr.Item("GraphMin") = 0.1
        dr.Item("GraphMax") = 100
        dr.Item("Units") = "mm/s"
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr.Item("ID") = 8
        dr.Item("Criteria") = "CMRI Proposed Indian Standards"
        dr.Item("Title") = "CMRI Proposed Indian Standards"
        dr.Item("GraphMin") = 0.1
        dr.Item("GraphMax") = 100
        dr.Item("Units") = "mm/s"
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr.Item("ID") = 9
        dr.Item("Criteria") = "NBR 9653"
        dr.Item("Title") = "NBR 9653"
        dr.Item("GraphMin") = 0.1
        dr.Item("GraphMax") = 100
        dr.Item("Units") = "mm/s"
        dt.Rows.Add(dr)

        ' No filler is called with ID 10, so this title has no rows in the Data table and a lookup
        ' of its points returns nothing.
        dr = dt.NewRow
        dr.Item("ID") = 10
        dr.Item("Criteria") = "No Criteria"
        dr.Item("Title") = "No Criteria"
        dr.Item("GraphMin") = 0.01
        dr.Item("GraphMax") = 10
        dr.Item("Units") = "in/s"
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr.Item("ID") = 11
        dr.Item("Criteria") = "AS2187"
        dr.Item("Title") = "AS2187"
        dr.Item("GraphMin") = 0.1
        dr.Item("GraphMax") = 100
        dr.Item("Units") = "mm/s"
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr.Item("ID") = 12
        dr.Item("Criteria") = "New York City TPPN"
        dr.Item("Title") = "New York City TPPN"
        dr.Item("GraphMin") = 0.01
        dr.Item("GraphMax") = 10
        dr.Item("Units") = "in/s"
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr.Item("ID") = 13
        dr.Item("Criteria") = "Displacement 1 mm"
        dr.Item("Title") = "Velocity vs Frequency - Displacement 1 mm"
        dr.Item("GraphMin") = 1
        dr.Item("GraphMax") = 1000
        dr.Item("Units") = "mm/s"
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr.Item("ID") = 14
        dr.Item("Criteria") = "DIN 4150-3 Tab 1 (High Floors)"
        dr.Item("Title") = "DIN 4150-3 Tab 1 (High Floors)"
        dr.Item("GraphMin") = 0.1
        dr.Item("GraphMax") = 100
        dr.Item("Units") = "mm/s"
        dt.Rows.Add(dr)


        ' Titles is added to the set before dt is pointed at a new table, so the first table stays
        ' owned by ds after the variable is reused.
        ds.Tables.Add(dt)

        dt = New DataTable("Data")

        ' This schema must be in place before any filler runs, because every filler writes the ID,
        ' Set, Frequency and Value columns by name.
        createDataTable(dt)

        ' Each call passes the title ID its points belong to, so the numbers here must match the
        ' ID values set above. The order of the calls fixes the order of rows in Data, and ID 10
        ' is skipped.
        doUSBM(dt, 0)
        doOSM(dt, 1)
        doBS6472(dt, 2)
        doBS7385(dt, 3)
        doCriterio(dt, 4)
        doDIN4150(dt, 5)
        doDGMS(dt, 6) 'DGMS(A)
        doDGMSB(dt, 7) 'DGMS(B)
        doCMRI(dt, 8) 'CMRI
        doNBR9653(dt, 9)
        ' The numbering jumps from 9 to 11 here because ID 10 has no curve.
        doAS2187(dt, 11) 'AS2187
        doTPPN(dt, 12) 'NYC_TTPN
        doFase(dt, 13)
        doDIN4150Tab1(dt, 14)

        ' After this Add, ds owns both tables and the caller gets them through ds.Tables.
        ds.Tables.Add(dt)

        Return ds

    End Function

    ''' <summary>
    ''' Adds the six Titles columns to the table it is given. The table must not already have
    ''' columns with these names, because Columns.Add throws on a duplicate name.
    ''' </summary>
    Public Shared Sub createTitlesTable(ByRef dt As DataTable)

        Dim dc As New DataColumn("ID",
                     Type.GetType("System.Int32"))
        ' Unique makes Rows.Add throw a constraint error if a second row reuses an ID, which
        ' protects the one-title-per-ID link that Data rows rely on.
        dc.Unique = True
        dt.Columns.Add(dc)

        dc = New DataColumn("Criteria",
                            Type.GetType("System.String"))
        ' A MaxLength makes a longer string throw when it is stored. The longest Criteria set
        ' above is 30 characters, well under 50.
        dc.MaxLength = 50
        dt.Columns.Add(dc)


        dc = New DataColumn("Title",
                            Type.GetType("System.String"))
        ' The longest Title above is 65 characters, within this limit of 100.
        dc.MaxLength = 100
        dt.Columns.Add(dc)

        ' The range bounds are Single, so Double literals such as 0.01 are converted when they are
        ' stored.
        dc = New DataColumn("GraphMin",
                             Type.GetType("System.Single"))
        dt.Columns.Add(dc)

        dc = New DataColumn("GraphMax",
                             Type.GetType("System.Single"))
        dt.Columns.Add(dc)

        dc = New DataColumn("Units",
                             Type.GetType("System.String"))
        ' Both unit strings used above, "in/s" and "mm/s", are exactly four characters, so any
        ' longer unit text would throw.
        dc.MaxLength = 4
        dt.Columns.Add(dc)

    End Sub

    ''' <summary>
    ''' Adds the four Data columns. No key or unique constraint is set, so the same (ID, Set,
    ''' Frequency) may appear more than once, and several fillers rely on that.
    ''' </summary>
    Public Shared Sub createDataTable(ByRef dt As DataTable)

        ' ID is Int32 while the fillers pass a Byte, which widens on assignment, so filler IDs are
        ' limited to 0 to 255.
        Dim dc As New DataColumn("ID",
                    Type.GetType("System.Int32"))
        dt.Columns.Add(dc)

        ' Set numbers start at 1 within each ID and tell apart the separate lines drawn for one
        ' title.
        dc = New DataColumn("Set",
                             Type.GetType("System.Int16"))
        dt.Columns.Add(dc)

        dc = New DataColumn("Frequency",
                             Type.GetType("System.Single"))
        dt.Columns.Add(dc)

        ' Value is Single, so the Double results of Math.PI formulas in the fillers are rounded to
        ' single precision when stored.
        dc = New DataColumn("Value",
                             Type.GetType("System.Single"))
        dt.Columns.Add(dc)

    End Sub

    ''' <summary>
    ''' Writes two Sets, and each one joins rising segments with flat plateaus. Rising parts use
    ''' Value = 2·π·f·d, the velocity of a sine motion with a constant displacement amplitude d, and
    ''' each plateau starts near where that line reaches the plateau value.
    ''' </summary>
    Private Shared Sub doUSBM(ByRef dt As DataTable, id As Byte)
        Dim dr As DataRow

        ' The variable row holds the Set number, not a row index; it is changed before the second
        ' group of points.
        Dim row As Byte = 1

        ' The Single loop steps by the default 1 and includes both bounds, so it runs for exactly
        ' f = 1 and 2; whole numbers are exact in Single.
        For freq As Single = 1 To 2
            dr = dt.NewRow
            dr.Item("ID") = id
            dr.Item("Set") = row
            dr.Item("Frequency") = freq
            ' With d = 0.03, f = 1 gives 0.188 and f = 2 gives 0.377.
            dr.Item("Value") = 2 * Math.PI * freq * 0.03
            dt.Rows.Add(dr)
        Next

        dr = dt.NewRow
        dr.Item("ID") = id
        dr.Item("Set") = row
        ' At f = 2.6666667 the rising formula gives 2·π·2.667·0.03 ≈ 0.503, so the flat 0.5 step
        ' starts almost exactly where the rising line would reach it.
        dr.Item("Frequency") = 2.6666667
        dr.Item("Value") = 0.5
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr.Item("ID") = id
        dr.Item("Set") = row
        dr.Item("Frequency") = 10
        dr.Item("Value") = 0.5
        dt.Rows.Add(dr)

        ' With d = 0.008, f = 11 gives 0.553 and f = 39 gives 1.960; f = 40 would give 2.011, next
        ' to the fixed value 2 that follows.
        For freq As Single = 11 To 39
            dr = dt.NewRow
            dr.Item("ID") = id
            dr.Item("Set") = row
            dr.Item("Frequency") = freq
            dr.Item("Value") = 2 * Math.PI * freq * 0.008
            dt.Rows.Add(dr)
        Next

        dr = dt.NewRow
        dr.Item("ID") = id
        dr.Item("Set") = row
        dr.Item("Frequency") = 40
        dr.Item("Value") = 2
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr.Item("ID") = id
        dr.Item("Set") = row
        dr.Item("Frequency") = 100
        dr.Item("Value") = 2
        dt.Rows.Add(dr)

        ' Set 2 has the same shape with a higher plateau, 0.75 from 4 to 15; at f = 4 the rising
        ' formula would give 0.754.
        row = 2

        ' f = 3 gives 0.565 here, the last point before the jump to the 0.75 plateau.
        For freq As Single = 1 To 3
            dr = dt.NewRow
            dr.Item("ID") = id
            dr.Item("Set") = row
            dr.Item("Frequency") = freq
            dr.Item("Value") = 2 * Math.PI * freq * 0.03
            dt.Rows.Add(dr)
        Next

        dr = dt.NewRow
        dr.Item("ID") = id
        dr.Item("Set") = row
        dr.Item("Frequency") = 4
        dr.Item("Value") = 0.75
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr.Item("ID") = id
        dr.Item("Set") = row
        dr.Item("Frequency") = 15
        dr.Item("Value") = 0.75
        dt.Rows.Add(dr)

        ' f = 16 gives 0.804, just above the 0.75 plateau that ends at 15.
        For freq As Single = 16 To 39
            dr = dt.NewRow
            dr.Item("ID") = id
            dr.Item("Set") = row
            dr.Item("Frequency") = freq
            dr.Item("Value") = 2 * Math.PI * freq * 0.008
            dt.Rows.Add(dr)
        Next

        dr = dt.NewRow
        dr.Item("ID") = id
        dr.Item("Set") = row
        dr.Item("Frequency") = 40
        dr.Item("Value") = 2
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr.Item("ID") = id
        dr.Item("Set") = row
        dr.Item("Frequency") = 100
        dr.Item("Value") = 2
        dt.Rows.Add(dr)

    End Sub

    ''' <summary>
    ''' Writes one Set with the same pattern: rising by 2·π·f·0.0298, flat at 0.75, rising by
    ''' 2·π·f·0.0106, then flat at 2 up to 100.
    ''' </summary>
    Private Shared Sub doOSM(ByRef dt As DataTable, id As Byte)

        Dim dr As DataRow

        Dim row As Byte = 1

        ' f = 4 gives 0.749, which lines up with the 0.75 plateau added at 5.
        For freq As Single = 1 To 4
            dr = dt.NewRow
            dr.Item("ID") = id
            dr.Item("Set") = row
            dr.Item("Frequency") = freq
            dr.Item("Value") = 2 * Math.PI * freq * 0.0298
            dt.Rows.Add(dr)
        Next

        dr = dt.NewRow
        dr.Item("ID") = id
        dr.Item("Set") = row
        dr.Item("Frequency") = 5
        dr.Item("Value") = 0.75
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr.Item("ID") = id
        dr.Item("Set") = row
        dr.Item("Frequency") = 11
        dr.Item("Value") = 0.75
        dt.Rows.Add(dr)

        ' f = 12 gives 0.799 and f = 29 gives 1.931; at f = 30 the formula would give 1.998,
        ' matching the fixed 2 that follows.
        For freq As Single = 12 To 29
            dr = dt.NewRow
            dr.Item("ID") = id
            dr.Item("Set") = row
            dr.Item("Frequency") = freq
            dr.Item("Value") = 2 * Math.PI * freq * 0.0106
            dt.Rows.Add(dr)
        Next

        dr = dt.NewRow
        dr.Item("ID") = id
        dr.Item("Set") = row
        dr.Item("Frequency") = 30
        dr.Item("Value") = 2
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr.Item("ID") = id
        dr.Item("Set") = row
        dr.Item("Frequency") = 100
        dr.Item("Value") = 2
        dt.Rows.Add(dr)

    End Sub

    ''' <summary>
    ''' Writes one Set from fixed points only: values fall from 110 at f = 1 to 8.4 at f = 8, then
    ''' stay flat out to 100. Frequencies are not evenly spaced, so the points must stay in this
    ''' order for the line to run left to right.
    ''' </summary>
    Private Shared Sub doBS6472(ByRef dt As DataTable, id As Byte)
        Dim dr As DataRow

        Dim row As Byte = 1

        dr = dt.NewRow
        dr.Item("ID") = id
        dr.Item("Set") = row
        dr.Item("Frequency") = 1
        dr.Item("Value") = 110
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr.Item("ID") = id
        dr.Item("Set") = row
        dr.Item("Frequency") = 2
        dr.Item("Value") = 48
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr.Item("ID") = id
        dr.Item("Set") = row
        dr.Item("Frequency") = 2.5
        dr.Item("Value") = 34
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr.Item("ID") = id
        dr.Item("Set") = row
        dr.Item("Frequency") = 3.15
        dr.Item("Value") = 24
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr.Item("ID") = id
        dr.Item("Set") = row
        dr.Item("Frequency") = 4
        dr.Item("Value") = 17
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr.Item("ID") = id
        dr.Item("Set") = row
        dr.Item("Frequency") = 5
        dr.Item("Value") = 13.5
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr.Item("ID") = id
        dr.Item("Set") = row
        dr.Item("Frequency") = 6.3
        dr.Item("Value") = 10.74
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr.Item("ID") = id
        dr.Item("Set") = row
        dr.Item("Frequency") = 8
        dr.Item("Value") = 8.4
        dt.Rows.Add(dr)

        ' The second 8.4 point at 100 makes the end of the line flat rather than leaving it to end
        ' at 8.
        dr = dt.NewRow
        dr.Item("ID") = id
        dr.Item("Set") = row
        dr.Item("Frequency") = 100
        dr.Item("Value") = 8.4
        dt.Rows.Add(dr)

    End Sub

    ''' <summary>
    ''' Writes a flat Set 1 at 50 and a Set 2 built from two straight inch-based segments converted
    ''' to mm, ending on the same 50 plateau.
    ''' </summary>
    Private Shared Sub doBS7385(ByRef dt As DataTable, id As Byte)
        Dim dr As DataRow

        Dim row As Byte = 1

        dr = dt.NewRow
        dr.Item("ID") = id
        dr.Item("Set") = row
        dr.Item("Frequency") = 4
        dr.Item("Value") = 50
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr.Item("ID") = id
        dr.Item("Set") = row
        dr.Item("Frequency") = 100
        dr.Item("Value") = 50
        dt.Rows.Add(dr)

        ' From here on every point belongs to Set 2.
        row = 2

        ' The factor 25.4 converts inches to millimetres: f = 4 gives 25.4·0.590551 ≈ 15.0 and f =
        ' 15 gives 25.4·0.787407 ≈ 20.0.
        For freq As Single = 4 To 15
            dr = dt.NewRow
            dr.Item("ID") = id
            dr.Item("Set") = row
            dr.Item("Frequency") = freq
            dr.Item("Value") = 25.4 * (0.590551 + (freq - 4) * 0.017896)
            dt.Rows.Add(dr)
        Next


        ' This loop starts at 15 again, so Set 2 holds two points at f = 15, both about 20.0. f =
        ' 39 gives 25.4·1.921258 ≈ 48.8, and f = 40 would give 50.0.
        For freq As Single = 15 To 39
            dr = dt.NewRow
            dr.Item("ID") = id
            dr.Item("Set") = row
            dr.Item("Frequency") = freq
            dr.Item("Value") = 25.4 * (0.787402 + (freq - 15) * 0.047244)
            dt.Rows.Add(dr)
        Next

        ' Points at 40 and 100 carry Set 2 flat at 50, the same level as Set 1.
        dr = dt.NewRow
        dr.Item("ID") = id
        dr.Item("Set") = row
        dr.Item("Frequency") = 40
        dr.Item("Value") = 50
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr.Item("ID") = id
        dr.Item("Set") = row
        dr.Item("Frequency") = 100
        dr.Item("Value") = 50
        dt.Rows.Add(dr)

    End Sub

    ''' <summary>
    ''' Writes three Sets, each flat up to 15, then rising by 2·π·f·k for 16 to 74, then flat from
    ''' 75 to 100. Each k makes the rising line meet both plateaus.
    ''' </summary>
    Private Shared Sub doCriterio(ByRef dt As DataTable, id As Byte)
        Dim dr As DataRow

        Dim row As Byte = 1

        ' Set 1 is flat at 4; 2·π·15·0.0424413 ≈ 4.0 and 2·π·75·0.0424413 ≈ 20.0 match its two
        ' plateaus.
        dr = dt.NewRow
        dr.Item("ID") = id
        dr.Item("Set") = row
        dr.Item("Frequency") = 1
        dr.Item("Value") = 4
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr.Item("ID") = id
        dr.Item("Set") = row
        dr.Item("Frequency") = 15
        dr.Item("Value") = 4
        dt.Rows.Add(dr)

        ' f = 16 gives 4.27 and f = 74 gives 19.73, just inside the two plateaus.
        For freq As Single = 16 To 74
            dr = dt.NewRow
            dr.Item("ID") = id
            dr.Item("Set") = row
            dr.Item("Frequency") = freq
            dr.Item("Value") = 2 * Math.PI * freq * 0.0424413
            dt.Rows.Add(dr)
        Next

        dr = dt.NewRow
        dr.Item("ID") = id
        dr.Item("Set") = row
        dr.Item("Frequency") = 75
        dr.Item("Value") = 20
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr.Item("ID") = id
        dr.Item("Set") = row
        dr.Item("Frequency") = 100
        dr.Item("Value") = 20
        dt.Rows.Add(dr)

        ' Set 2 uses k = 0.095493: 2·π·15·k ≈ 9.0 and 2·π·75·k ≈ 45.0, its lower and upper
        ' plateaus.
        row = 2
        dr = dt.NewRow
        dr.Item("ID") = id
        dr.Item("Set") = row
        dr.Item("Frequency") = 1
        dr.Item("Value") = 9
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr.Item("ID") = id
        dr.Item("Set") = row
        dr.Item("Frequency") = 15
        dr.Item("Value") = 9
        dt.Rows.Add(dr)

        For freq As Single = 16 To 74
            dr = dt.NewRow
            dr.Item("ID") = id
            dr.Item("Set") = row
            dr.Item("Frequency") = freq
            dr.Item("Value") = 2 * Math.PI * freq * 0.095493
            dt.Rows.Add(dr)
        Next

        dr = dt.NewRow
        dr.Item("ID") = id
        dr.Item("Set") = row
        dr.Item("Frequency") = 75
        dr.Item("Value") = 45
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr.Item("ID") = id
        dr.Item("Set") = row
        dr.Item("Frequency") = 100
        dr.Item("Value") = 45
        dt.Rows.Add(dr)


        ' Set 3 uses k = 0.21220659: 2·π·15·k ≈ 20.0 and 2·π·75·k ≈ 100.0.
        row = 3
        dr = dt.NewRow
        dr.Item("ID") = id
        dr.Item("Set") = row
        dr.Item("Frequency") = 1
        dr.Item("Value") = 20
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr.Item("ID") = id
        dr.Item("Set") = row
        dr.Item("Frequency") = 15
        dr.Item("Value") = 20
        dt.Rows.Add(dr)

        For freq As Single = 16 To 74
            dr = dt.NewRow
            dr.Item("ID") = id
            dr.Item("Set") = row
            dr.Item("Frequency") = freq
            dr.Item("Value") = 2 * Math.PI * freq * 0.21220659
            dt.Rows.Add(dr)
        Next

        dr = dt.NewRow
        dr.Item("ID") = id
        dr.Item("Set") = row
        dr.Item("Frequency") = 75
        dr.Item("Value") = 100
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr.Item("ID") = id
        dr.Item("Set") = row
        dr.Item("Frequency") = 100
        dr.Item("Value") = 100
        dt.Rows.Add(dr)

    End Sub

    ''' <summary>
    ''' Writes three Sets, each flat from 1 to 10, then two straight-line segments at one point per
    ''' frequency, then flat out to 250.
    ''' </summary>
    Private Shared Sub doDIN4150(ByRef dt As DataTable, id As Byte)
        Dim dr As DataRow

        Dim row As Byte = 1

        dr = dt.NewRow
        dr.Item("ID") = id
        dr.Item("Set") = row
        dr.Item("Frequency") = 1
        dr.Item("Value") = 3
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr.Item("ID") = id
        dr.Item("Set") = row
        dr.Item("Frequency") = 10
        dr.Item("Value") = 3
        dt.Rows.Add(dr)

        ' Set 1: (f − 10)·0.125 + 3 gives 3.125 at f = 11 and 8 at f = 50.
        For freq As Single = 11 To 50
            dr = dt.NewRow
            dr.Item("ID") = id
            dr.Item("Set") = row
            dr.Item("Frequency") = freq
            dr.Item("Value") = (freq - 10) * 0.125 + 3
            dt.Rows.Add(dr)
        Next

        ' (f − 50)·0.04 + 8 gives 8.04 at f = 51 and 10 at f = 100, continuing from the first
        ' segment.
        For freq As Single = 51 To 100
            dr = dt.NewRow
            dr.Item("ID") = id
            dr.Item("Set") = row
            dr.Item("Frequency") = freq
            dr.Item("Value") = (freq - 50) * 0.04 + 8
            dt.Rows.Add(dr)
        Next

        ' The loop already added f = 100 with value 10, so this repeats that point before the flat
        ' run to 250.
        dr = dt.NewRow
        dr.Item("ID") = id
        dr.Item("Set") = row
        dr.Item("Frequency") = 100
        dr.Item("Value") = 10
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr.Item("ID") = id
        dr.Item("Set") = row
        dr.Item("Frequency") = 250
        dr.Item("Value") = 10
        dt.Rows.Add(dr)

        ' Set 2 has the same layout with levels 5, 15 at f = 50 and 20 at f = 100.
        row = 2
        dr = dt.NewRow
        dr.Item("ID") = id
        dr.Item("Set") = row
        dr.Item("Frequency") = 1
        dr.Item("Value") = 5
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr.Item("ID") = id
        dr.Item("Set") = row
        dr.Item("Frequency") = 10
        dr.Item("Value") = 5
        dt.Rows.Add(dr)

        ' (f − 10)·0.25 + 5 gives 5.25 at f = 11 and 15 at f = 50.
        For freq As Single = 11 To 50
            dr = dt.NewRow
            dr.Item("ID") = id
            dr.Item("Set") = row
            dr.Item("Frequency") = freq
            dr.Item("Value") = (freq - 10) * 0.25 + 5
            dt.Rows.Add(dr)
        Next

        ' (f − 50)·0.1 + 15 gives 15.1 at f = 51 and 20 at f = 100.
        For freq As Single = 51 To 100
            dr = dt.NewRow
            dr.Item("ID") = id
            dr.Item("Set") = row
            dr.Item("Frequency") = freq
            dr.Item("Value") = (freq - 50) * 0.1 + 15
            dt.Rows.Add(dr)
        Next

        dr = dt.NewRow
        dr.Item("ID") = id
        dr.Item("Set") = row
        dr.Item("Frequency") = 100
        dr.Item("Value") = 20
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr.Item("ID") = id
        dr.Item("Set") = row
        dr.Item("Frequency") = 250
        dr.Item("Value") = 20
        dt.Rows.Add(dr)

        ' Set 3 uses levels 20, 40 at f = 50 and 50 at f = 100.
        row = 3
        dr = dt.NewRow
        dr.Item("ID") = id
        dr.Item("Set") = row
        dr.Item("Frequency") = 1
        dr.Item("Value") = 20
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr.Item("ID") = id
        dr.Item("Set") = row
        dr.Item("Frequency") = 10
        dr.Item("Value") = 20
        dt.Rows.Add(dr)

        ' (f − 10)·0.5 + 20 gives 40 at f = 50.
        For freq As Single = 11 To 50
            dr = dt.NewRow
            dr.Item("ID") = id
            dr.Item("Set") = row
            dr.Item("Frequency") = freq
            dr.Item("Value") = (freq - 10) * 0.5 + 20
            dt.Rows.Add(dr)
        Next

        ' (f − 50)·0.2 + 40 gives 50 at f = 100.
        For freq As Single = 51 To 100
            dr = dt.NewRow
            dr.Item("ID") = id
            dr.Item("Set") = row
            dr.Item("Frequency") = freq
            dr.Item("Value") = (freq - 50) * 0.2 + 40
            dt.Rows.Add(dr)
        Next

        dr = dt.NewRow
        dr.Item("ID") = id
        dr.Item("Set") = row
        dr.Item("Frequency") = 100
        dr.Item("Value") = 50
        dt.Rows.Add(dr)


        dr = dt.NewRow
        dr.Item("ID") = id
        dr.Item("Set") = row
        dr.Item("Frequency") = 250
        dr.Item("Value") = 50
        dt.Rows.Add(dr)


    End Sub

    ''' <summary>
    ''' Writes three stepped Sets. Two points share a frequency (8 and 25) with different values,
    ''' which makes a vertical step. Set 1 steps 5, 10, 15; Set 2 steps 10, 20, 25; Set 3 steps 2,
    ''' 5, 10, so the Set number does not follow the level.
    ''' </summary>
    Private Shared Sub doDGMS(ByRef dt As DataTable, id As Byte)
        Dim dr As DataRow

        Dim row As Byte = 1

        dr = dt.NewRow
        dr.Item("ID") = id
        dr.Item("Set") = row
        dr.Item("Frequency") = 1
        dr.Item("Value") = 5
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr.Item("ID") = id
        dr.Item("Set") = row
        dr.Item("Frequency") = 8
        dr.Item("Value") = 5
        dt.Rows.Add(dr)

        ' This is the second point at f = 8, so the line rises straight from 5 to 10 without
        ' moving along the frequency axis.
        dr = dt.NewRow
        dr.Item("ID") = id
        dr.Item("Set") = row
        dr.Item("Frequency") = 8
        dr.Item("Value") = 10
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr.Item("ID") = id
        dr.Item("Set") = row
        dr.Item("Frequency") = 25
        dr.Item("Value") = 10
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr.Item("ID") = id
        dr.Item("Set") = row
        dr.Item("Frequency") = 25
        dr.Item("Value") = 15
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr.Item("ID") = id
        dr.Item("Set") = row
        dr.Item("Frequency") = 100
        dr.Item("Value") = 15
        dt.Rows.Add(dr)

        row = 2
        dr = dt.NewRow
        dr.Item("ID") = id
        dr.Item("Set") = row
        dr.Item("Frequency") = 1
        dr.Item("Value") = 10
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr.Item("ID") = id
        dr.Item("Set") = row
        dr.Item("Frequency") = 8
        dr.Item("Value") = 10
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr.Item("ID") = id
        dr.Item("Set") = row
        dr.Item("Frequency") = 8
        dr.Item("Value") = 20
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr.Item("ID") = id
        dr.Item("Set") = row
        dr.Item("Frequency") = 25
        dr.Item("Value") = 20
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr.Item("ID") = id
        dr.Item("Set") = row
        dr.Item("Frequency") = 25
        dr.Item("Value") = 25
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr.Item("ID") = id
        dr.Item("Set") = row
        dr.Item("Frequency") = 100
        dr.Item("Value") = 25
        dt.Rows.Add(dr)

        ' Set 3 lies below the other two Sets at every frequency.
        row = 3
        dr = dt.NewRow
        dr.Item("ID") = id
        dr.Item("Set") = row
        dr.Item("Frequency") = 1
        dr.Item("Value") = 2
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr.Item("ID") = id
        dr.Item("Set") = row
        dr.Item("Frequency") = 8
        dr.Item("Value") = 2
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr.Item("ID") = id
        dr.Item("Set") = row
        dr.Item("Frequency") = 8
        dr.Item("Value") = 5
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr.Item("ID") = id
        dr.Item("Set") = row
        dr.Item("Frequency") = 25
        dr.Item("Value") = 5
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr.Item("ID") = id
        dr.Item("Set") = row
        dr.Item("Frequency") = 25
        dr.Item("Value") = 10
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr.Item("ID") = id
        dr.Item("Set") = row
        dr.Item("Frequency") = 100
        dr.Item("Value") = 10
        dt.Rows.Add(dr)

    End Sub

    ''' <summary>
    ''' Writes two stepped Sets in the same layout as doDGMS, with steps at 8 and 25: Set 1 steps
    ''' 10, 15, 25 and Set 2 steps 15, 25, 50.
    ''' </summary>
    Private Shared Sub doDGMSB(ByRef dt As DataTable, id As Byte)
        Dim dr As DataRow

        Dim row As Byte = 1

        dr = dt.NewRow
        dr.Item("ID") = id
        dr.Item("Set") = row
        dr.Item("Frequency") = 1
        dr.Item("Value") = 10
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr.Item("ID") = id
        dr.Item("Set") = row
        dr.Item("Frequency") = 8
        dr.Item("Value") = 10
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr.Item("ID") = id
        dr.Item("Set") = row
        dr.Item("Frequency") = 8
        dr.Item("Value") = 15
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr.Item("ID") = id
        dr.Item("Set") = row
        dr.Item("Frequency") = 25
        dr.Item("Value") = 15
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr.Item("ID") = id
        dr.Item("Set") = row
        dr.Item("Frequency") = 25
        dr.Item("Value") = 25
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr.Item("ID") = id
        dr.Item("Set") = row
        dr.Item("Frequency") = 100
        dr.Item("Value") = 25
        dt.Rows.Add(dr)

        ' Set 2 doubles its last step, from 25 to 50 at f = 25.
        row = 2
        dr = dt.NewRow
        dr.Item("ID") = id
        dr.Item("Set") = row
        dr.Item("Frequency") = 1
        dr.Item("Value") = 15
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr.Item("ID") = id
        dr.Item("Set") = row
        dr.Item("Frequency") = 8
        dr.Item("Value") = 15
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr.Item("ID") = id
        dr.Item("Set") = row
        dr.Item("Frequency") = 8
        dr.Item("Value") = 25
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr.Item("ID") = id
        dr.Item("Set") = row
        dr.Item("Frequency") = 25
        dr.Item("Value") = 25
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr.Item("ID") = id
        dr.Item("Set") = row
        dr.Item("Frequency") = 25
        dr.Item("Value") = 50
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr.Item("ID") = id
        dr.Item("Set") = row
        dr.Item("Frequency") = 100
        dr.Item("Value") = 50
        dt.Rows.Add(dr)

    End Sub
    ''' <summary>
    ''' Writes three Sets, each flat to 24 and then flat from 25 to 100. The step goes from f = 24
    ''' to f = 25, so it slopes over one unit rather than rising at a single frequency.
    ''' </summary>
    Private Shared Sub doCMRI(ByRef dt As DataTable, id As Byte)
        Dim dr As DataRow

        Dim row As Byte = 1

        dr = dt.NewRow
        dr.Item("ID") = id
        dr.Item("Set") = row
        dr.Item("Frequency") = 1
        dr.Item("Value") = 5
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr.Item("ID") = id
        dr.Item("Set") = row
        dr.Item("Frequency") = 24
        dr.Item("Value") = 5
        dt.Rows.Add(dr)

        ' Set 1 climbs from 5 at f = 24 to 10 at f = 25.
        dr = dt.NewRow
        dr.Item("ID") = id
        dr.Item("Set") = row
        dr.Item("Frequency") = 25
        dr.Item("Value") = 10
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr.Item("ID") = id
        dr.Item("Set") = row
        dr.Item("Frequency") = 100
        dr.Item("Value") = 10
        dt.Rows.Add(dr)

        row = 2
        dr = dt.NewRow
        dr.Item("ID") = id
        dr.Item("Set") = row
        dr.Item("Frequency") = 1
        dr.Item("Value") = 2
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr.Item("ID") = id
        dr.Item("Set") = row
        dr.Item("Frequency") = 24
        dr.Item("Value") = 2
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr.Item("ID") = id
        dr.Item("Set") = row
        dr.Item("Frequency") = 25
        dr.Item("Value") = 5
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr.Item("ID") = id
        dr.Item("Set") = row
        dr.Item("Frequency") = 100
        dr.Item("Value") = 5
        dt.Rows.Add(dr)

        ' Set 3 holds the same four points as Set 1: 5, 5, 10, 10 at f = 1, 24, 25, 100.
        row = 3
        dr = dt.NewRow
        dr.Item("ID") = id
        dr.Item("Set") = row
        dr.Item("Frequency") = 1
        dr.Item("Value") = 5
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr.Item("ID") = id
        dr.Item("Set") = row
        dr.Item("Frequency") = 24
        dr.Item("Value") = 5
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr.Item("ID") = id
        dr.Item("Set") = row
        dr.Item("Frequency") = 25
        dr.Item("Value") = 10
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr.Item("ID") = id
        dr.Item("Set") = row
        dr.Item("Frequency") = 100
        dr.Item("Value") = 10
        dt.Rows.Add(dr)

    End Sub

    ''' <summary>
    ''' Writes one Set in four segments at one point per whole frequency, rising from about 3.8 at f
    ''' = 1 to a flat 50 from 40 to 250.
    ''' </summary>
    Private Shared Sub doNBR9653(ByRef dt As DataTable, id As Byte)
        Dim dr As DataRow

        Dim row As Byte = 1

        ' 2·π·f·0.6 gives 3.77 at f = 1 and 15.08 at f = 4.
        For freq As Single = 1 To 4
            dr = dt.NewRow
            dr.Item("ID") = id
            dr.Item("Set") = row
            dr.Item("Frequency") = freq
            dr.Item("Value") = 2 * Math.PI * freq * 0.6
            dt.Rows.Add(dr)
        Next

        For freq As Single = 5 To 15
            dr = dt.NewRow
            dr.Item("ID") = id
            dr.Item("Set") = row
            dr.Item("Frequency") = freq
            ' 0.454545465·11 ≈ 5, so this line goes from 15.45 at f = 5 to 20.0 at f = 15.
            dr.Item("Value") = 15 + (freq - 4) * 0.454545465
            dt.Rows.Add(dr)
        Next

        ' 2·π·f·0.2 gives 20.1 at f = 16 and 50.27 at f = 40.
        For freq As Single = 16 To 40
            dr = dt.NewRow
            dr.Item("ID") = id
            dr.Item("Set") = row
            dr.Item("Frequency") = freq
            dr.Item("Value") = 2 * Math.PI * freq * 0.2
            dt.Rows.Add(dr)
        Next

        ' This loop writes 211 rows at 50 and starts at 40 again, so f = 40 appears twice, with
        ' 50.27 and with 50.
        For freq As Single = 40 To 250
            dr = dt.NewRow
            dr.Item("ID") = id
            dr.Item("Set") = row
            dr.Item("Frequency") = freq
            dr.Item("Value") = 50
            dt.Rows.Add(dr)
        Next

    End Sub

    ''' <summary>
    ''' Writes two flat Sets as one point per whole frequency from 1 to 100, 100 rows each, at 10
    ''' and 25.
    ''' </summary>
    Private Shared Sub doAS2187(ByRef dt As DataTable, id As Byte)
        Dim dr As DataRow

        Dim row As Byte = 1

        For freq As Single = 1 To 100
            dr = dt.NewRow
            dr.Item("ID") = id
            dr.Item("Set") = row
            dr.Item("Frequency") = freq
            dr.Item("Value") = 10
            dt.Rows.Add(dr)
        Next

        ' Set 2 reuses the same frequency grid at the higher level of 25.
        row = 2
        For freq As Single = 1 To 100
            dr = dt.NewRow
            dr.Item("ID") = id
            dr.Item("Set") = row
            dr.Item("Frequency") = freq
            dr.Item("Value") = 25
            dt.Rows.Add(dr)
        Next


    End Sub

    ''' <summary>
    ''' Writes one flat Set at 0.5 from only its two end points, 1 and 100.
    ''' </summary>
    Private Shared Sub doTPPN(ByRef dt As DataTable, id As Byte)
        Dim dr As DataRow

        Dim row As Byte = 1

        dr = dt.NewRow
        dr.Item("ID") = id
        dr.Item("Set") = row
        dr.Item("Frequency") = 1
        dr.Item("Value") = 0.5
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr.Item("ID") = id
        dr.Item("Set") = row
        dr.Item("Frequency") = 100
        dr.Item("Value") = 0.5
        dt.Rows.Add(dr)

    End Sub
    ''' <summary>
    ''' Writes one Set of two points on the line Value = 2·π·f·1: 6.28 at f = 1 and 628 at f = 100.
    ''' Points in between exist only as however the consumer joins the two ends.
    ''' </summary>
    Private Shared Sub doFase(ByRef dt As DataTable, id As Byte)
        Dim dr As DataRow

        Dim row As Byte = 1

        dr = dt.NewRow
        dr.Item("ID") = id
        dr.Item("Set") = row
        dr.Item("Frequency") = 1
        dr.Item("Value") = 6.28
        dt.Rows.Add(dr)

        dr = dt.NewRow
        dr.Item("ID") = id
        dr.Item("Set") = row
        dr.Item("Frequency") = 100
        dr.Item("Value") = 628
        dt.Rows.Add(dr)

    End Sub

    ''' <summary>
    ''' Writes four flat Sets at 8, 15, 20 and 40, each one point per whole frequency from 1 to 250,
    ''' which adds 1000 rows in all.
    ''' </summary>
    Private Shared Sub doDIN4150Tab1(ByRef dt As DataTable, id As Byte)
        Dim dr As DataRow

        Dim row As Byte = 1

        For freq As Single = 1 To 250
            dr = dt.NewRow
            dr.Item("ID") = id
            dr.Item("Set") = row
            dr.Item("Frequency") = freq
            dr.Item("Value") = 8
            dt.Rows.Add(dr)
        Next

        ' Sets 2 to 4 repeat the same 250-point frequency grid, changing only the Set number and
        ' the level.
        row = 2
        For freq As Single = 1 To 250
            dr = dt.NewRow
            dr.Item("ID") = id
            dr.Item("Set") = row
            dr.Item("Frequency") = freq
            dr.Item("Value") = 15
            dt.Rows.Add(dr)
        Next

        row = 3
        For freq As Single = 1 To 250
            dr = dt.NewRow
            dr.Item("ID") = id
            dr.Item("Set") = row
            dr.Item("Frequency") = freq
            dr.Item("Value") = 20
            dt.Rows.Add(dr)
        Next

        ' Set 4 is the highest level, 40, and the last rows added to the Data table.
        row = 4
        For freq As Single = 1 To 250
            dr = dt.NewRow
            dr.Item("ID") = id
            dr.Item("Set") = row
            dr.Item("Frequency") = freq
            dr.Item("Value") = 40
            dt.Rows.Add(dr)
        Next

    End Sub

End Class
