Imports Xunit

' The tutorial data sets through their typed API, and the keys, cascade and null handling they
' rest on.
Public Class DataSetTests

    <Fact>
    Public Sub Tutor16_WorksBelongToTheirComposer()
        Dim ds As New Tutor16.DataSet1()
        Dim bach As Tutor16.DataSet1.ComposerRow = ds.Composer.AddComposerRow("Johann", "Bach", "Germany")
        ds.Composer.AddComposerRow("Franz", "Liszt", "Hungary")
        Dim mass As Tutor16.DataSet1.OpusRow = ds.Opus.AddOpusRow(bach, "Mass in B minor")
        ds.Opus.AddOpusRow(bach, "Goldberg Variations")

        ' The work stores its composer's Last as the link, and ComposerRow returns that same
        ' parent object.
        Assert.Equal("Bach", mass.Last)
        Assert.Same(bach, mass.ComposerRow)
        Assert.Equal(2, bach.GetOpusRows().Length)
        ' RoundTrip returns Object, so this line is late bound. It checks that the relation still
        ' resolves after serialization.
        Assert.Equal("Bach", RoundTrip(ds).Opus(0).ComposerRow.Last)
        ' A null link column matches no parent, so ComposerRow returns Nothing instead of
        ' throwing.
        mass.SetLastNull()
        Assert.Null(mass.ComposerRow)
    End Sub

    <Fact>
    Public Sub Tutor16_RenameAndDeleteCascadeToWorks()
        Dim ds As New Tutor16.DataSet1()
        Dim bach As Tutor16.DataSet1.ComposerRow = ds.Composer.AddComposerRow("Johann", "Bach", "Germany")
        Dim liszt As Tutor16.DataSet1.ComposerRow = ds.Composer.AddComposerRow("Franz", "Liszt", "Hungary")
        Dim mass As Tutor16.DataSet1.OpusRow = ds.Opus.AddOpusRow(bach, "Mass in B minor")
        Dim etude As Tutor16.DataSet1.OpusRow = ds.Opus.AddOpusRow(liszt, "Transcendental Etudes")
        ' AcceptChanges marks every row Unchanged. Without it, deleting an Added row would remove
        ' it outright, and RowState could not show Deleted.
        ds.AcceptChanges()

        bach.Last = "Bach J.S."
        Assert.Equal("Bach J.S.", mass.Last)
        bach.Delete()
        ' The delete cascades to Bach's work, while Liszt's etude stays Unchanged.
        Assert.Equal(DataRowState.Deleted, mass.RowState)
        Assert.Equal(DataRowState.Unchanged, etude.RowState)
    End Sub

    <Fact>
    Public Sub Tutor16_ComposerKeyIsUniqueRequiredAndReferenced()
        Dim ds As New Tutor16.DataSet1()
        ds.Composer.AddComposerRow("Johann", "Bach", "Germany")
        ' Last alone is the key, so a different first name does not avoid the duplicate.
        Assert.Throws(Of ConstraintException)(Sub() ds.Composer.AddComposerRow("Carl", "Bach", "Germany"))
        Assert.Throws(Of NoNullAllowedException)(Sub() ds.Composer.AddComposerRow("Nobody", Nothing, Nothing))
        Dim orphan As Tutor16.DataSet1.OpusRow = ds.Opus.NewOpusRow()
        orphan.Last = "Unknown"
        ' The orphan's Last matches no composer, so the foreign key constraint refuses the row.
        Assert.Throws(Of InvalidConstraintException)(Sub() ds.Opus.AddOpusRow(orphan))

        ' Country is not part of the key, so a row that is already in the table can have it set to
        ' null.
        AssertNullHandling(ds.Composer.AddComposerRow("Franz", "Liszt", "Hungary"), "Country")
    End Sub

    <Fact>
    Public Sub Tutor04_FindByUserCodeOnTheCustomersKey()
        Dim ds As New Tutor04.dsCustomers()
        ds.Customers.AddCustomersRow("AB01", "Smith", "Anna", "Acme", #3/1/2024#, 5551234, 1)
        ds.Customers.AddCustomersRow("CD02", "Jones", "Bob", "Globex", #3/2/2024#, 5555678, 2)

        Dim found As Tutor04.dsCustomers.CustomersRow = ds.Customers.FindByUserCode("cd02")
        Assert.Equal("Jones", found.LastName)
        ' The last AddCustomersRow argument is CustType, and it comes back as a Short.
        Assert.Equal(CShort(2), found.CustType)
        ' An unknown key returns Nothing rather than throwing.
        Assert.Null(ds.Customers.FindByUserCode("ZZ99"))
        Assert.Throws(Of ConstraintException)(Sub() ds.Customers.AddCustomersRow("AB01", "Other", "Eve", "Initech", #3/3/2024#, 5550000, 1))
        ' The user code is the key, so it may not be Nothing.
        Assert.Throws(Of NoNullAllowedException)(Sub() ds.Customers.AddCustomersRow(Nothing, "Other", "Eve", "Initech", #3/3/2024#, 5550000, 1))

        Assert.Equal("Jones", RoundTrip(ds).Customers.FindByUserCode("CD02").LastName)
        AssertNullHandling(found, "Phone")
    End Sub

    ' Both versions of dsTutor13 (026 and 028) define the same type, so each is reached late bound
    ' through its own assembly.
    <Theory>
    <InlineData("Tutor13")>
    <InlineData("Tutor13b")>
    Public Sub Tutor13_CustomersByUserCodeAndCallList(assemblyName As String)
        ' Passing True makes GetType throw when the type or assembly cannot be found, instead of
        ' returning Nothing.
        Dim ds As Object = Activator.CreateInstance(Type.GetType("Tutor13.dsTutor13, " & assemblyName, True))
        ' CShort and the .0 literal fix the runtime types that the late-bound call is matched
        ' against.
        ds.Customers.AddCustomersRow("Initech", #4/1/2024#, CShort(1), "Peter", "Gibbons", 5550101.0, "PG01")

        Dim found As Object = ds.Customers.FindByUserCode("pg01")
        Assert.Equal("Gibbons", CStr(found.LastName))
        Assert.Null(ds.Customers.FindByUserCode("ZZ99"))
        ' The duplicate key is refused in either assembly, even though the company and name
        ' differ.
        Assert.Throws(Of ConstraintException)(Sub() ds.Customers.AddCustomersRow("Other", #4/2/2024#, CShort(2), "Eve", "Doe", 5550000.0, "PG01"))

        ' The row is kept so that CallDate can be nulled at the end of the test.
        Dim cal As Object = ds.CallList.AddCallListRow(found.Company, found.Phone, #4/15/2024#)
        Assert.Equal("Initech", CStr(ds.CallList(0).Customer))
        Assert.Equal("Gibbons", CStr(RoundTrip(ds).Customers.FindByUserCode("PG01").LastName))
        AssertNullHandling(cal, "CallDate")
    End Sub

    <Fact>
    Public Sub Tutor12_Contacts()
        Dim ds As New Tutor12.dsContacts()
        Dim anna As Tutor12.dsContacts.ContactsRow = ds.Contacts.AddContactsRow("Anna", "Smith", 1, True, "Wants a quote", #5/1/2024#, 2, "AB01", "Acme", #4/30/2024#, 5551234, "")

        Assert.Same(anna, ds.Contacts.Select("Callback = True")(0))
        Assert.Equal(#4/30/2024#, anna.Contacted)
        Assert.Equal("Smith", RoundTrip(ds).Contacts(0).LastName)
        AssertNullHandling(anna, "Comments")
    End Sub

    <Fact>
    Public Sub Tutor10_Contacts()
        Dim ds As New Tutor10.dsContacts()
        Dim carl As Tutor10.dsContacts.ContactsRow = ds.Contacts.AddContactsRow("Carl", "Weber", 1, 3, True, "Send brochure", #5/3/2024#, "Hooli", 5550199, "EF03", "")

        Assert.Equal(CShort(3), carl.ContactType)
        Assert.Equal("EF03", carl.UserCode)
        Assert.Equal("EF03", RoundTrip(ds).Contacts(0).UserCode)
        AssertNullHandling(carl, "Expr1")
    End Sub

    <Fact>
    Public Sub Tutor17_ComposerDates()
        Dim ds As New Tutor17.dsComposer()
        ds.Composer.AddComposerRow("Ludwig van", "Beethoven", "Germany", #12/17/1770#, #3/26/1827#)
        Dim glass As Tutor17.dsComposer.ComposerRow = ds.Composer.NewComposerRow()
        glass.Last = "Glass"
        glass.Birth = #1/31/1937#
        ds.Composer.AddComposerRow(glass)

        Assert.Equal(#3/26/1827#, ds.Composer(0).Death)
        Assert.True(glass.IsDeathNull())
        Assert.Equal("Glass", RoundTrip(ds).Composer(1).Last)
        AssertNullHandling(glass, "Birth")
    End Sub

    ' A copy through serialization in the XML remoting format, the default, as remoting sends it.
    Private Shared Function RoundTrip(ds As DataSet) As Object
        Using stream As New IO.MemoryStream()
            Dim formatter As New Runtime.Serialization.Formatters.Binary.BinaryFormatter()
            formatter.Serialize(stream, ds)
            ' The stream is rewound so that Deserialize reads from the start. It returns a new
            ' data set of the same typed class.
            stream.Position = 0
            Return formatter.Deserialize(stream)
        End Using
    End Function

    ' SetXNull stores DBNull, IsXNull reports it and the typed getter refuses it.
    Private Shared Sub AssertNullHandling(row As Object, column As String)
        ' Member names are built from the column name. "Phone" calls SetPhoneNull, then
        ' IsPhoneNull, then reads the Phone property.
        CallByName(row, "Set" & column & "Null", CallType.Method)
        Assert.True(CBool(CallByName(row, "Is" & column & "Null", CallType.Method)))
        ' The read is wrapped in a lambda so that Assert.Throws catches the exception from the
        ' typed getter.
        Assert.Throws(Of StrongTypingException)(Function() CallByName(row, column, CallType.Get))
    End Sub

End Class
