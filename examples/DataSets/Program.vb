' Example: fills each tutorial data set with a few rows and prints what it offers.
Module Program

    ''' <summary>
    ''' Each demo builds its own data set, so none of them depends on rows that another one added.
    ''' </summary>
    Sub Main()
        ComposersAndWorks()
        Customers()
        Contacts()
        ComposerDates()
    End Sub

    ' 015: works belong to their composer through the ComposerOpus relation; a renamed or
    ' deleted composer takes its works along.
    Private Sub ComposersAndWorks()
        Dim ds As New Tutor16.DataSet1()
        ' AddComposerRow returns the new typed row. It is kept here so that works can be attached
        ' to it. Last is the composer's key, so a second composer named "Bach" would be refused.
        Dim bach As Tutor16.DataSet1.ComposerRow = ds.Composer.AddComposerRow("Johann Sebastian", "Bach", "Germany")
        Dim mozart As Tutor16.DataSet1.ComposerRow = ds.Composer.AddComposerRow("Wolfgang Amadeus", "Mozart", "Austria")
        ' AddOpusRow takes the parent row and stores the composer's Last in the work, which is how
        ' the relation links them. Both Bach works hold "Bach".
        ds.Opus.AddOpusRow(bach, "Mass in B minor")
        ds.Opus.AddOpusRow(bach, "Goldberg Variations")
        ds.Opus.AddOpusRow(mozart, "Requiem")
        For Each composer As Tutor16.DataSet1.ComposerRow In ds.Composer
            ' GetOpusRows follows the ComposerOpus relation from parent to children, so this
            ' prints 2 works for Bach and 1 for Mozart.
            Console.WriteLine("{0} {1} ({2}): {3} works", composer.First, composer.Last, composer.Country, composer.GetOpusRows().Length)
        Next
        ' Changing the key cascades to the works. ds.Opus(1), the Goldberg Variations, then holds
        ' "Bach J.S." and its ComposerRow still finds Bach.
        bach.Last = "Bach J.S."
        Console.WriteLine("Renamed: '{0}' is now by {1}", ds.Opus(1).Opus, ds.Opus(1).ComposerRow.Last)
        ' Removing Mozart takes the Requiem with him, so Select() with no filter counts the 2 Bach
        ' works that remain.
        ds.Composer.RemoveComposerRow(mozart)
        Console.WriteLine("Mozart removed: {0} works left", ds.Opus.Select().Length)
    End Sub

    ' 024, 026 and 028: customers found by their user code; 026 also keeps a call list.
    Private Sub Customers()
        Dim customers As New Tutor04.dsCustomers()
        customers.Customers.AddCustomersRow("AB01", "Smith", "Anna", "Acme", #3/1/2024#, 5551234, 1)
        customers.Customers.AddCustomersRow("CD02", "Jones", "Bob", "Globex", #3/2/2024#, 5555678, 2)
        ' FindByUserCode searches the primary key. "cd02" finds "CD02" because the lookup ignores
        ' case, and the tests rely on the same behaviour.
        Dim found As Tutor04.dsCustomers.CustomersRow = customers.Customers.FindByUserCode("cd02")
        Console.WriteLine("cd02: {0} {1} of {2}", found.FirstName, found.LastName, found.Company)

        Dim tutor13 As New Tutor13.dsTutor13()
        ' The argument order here differs from Tutor04: the company comes first and the user code
        ' comes last.
        tutor13.Customers.AddCustomersRow("Initech", #4/1/2024#, 1, "Peter", "Gibbons", 5550101, "PG01")
        Dim customer As Tutor13.dsTutor13.CustomersRow = tutor13.Customers.FindByUserCode("PG01")
        ' The call list row copies the company and phone out of the customer instead of referring
        ' to the customer row.
        tutor13.CallList.AddCallListRow(customer.Company, customer.Phone, #4/15/2024#)
        Console.WriteLine("Call list: {0} at {1} on {2:d}", tutor13.CallList(0).Customer, tutor13.CallList(0).Phone, tutor13.CallList(0).CallDate)

        ' 028 defines Tutor13.dsTutor13 too, so it is loaded by its assembly's name and used late bound.
        Dim tutor13b As Object = Activator.CreateInstance(Type.GetType("Tutor13.dsTutor13, Tutor13b", True))
        ' Late-bound members are resolved only at run time, so a misspelled member fails when this
        ' line runs, not when the code is compiled. The argument order matches the 026 version.
        tutor13b.Customers.AddCustomersRow("Hooli", #4/2/2024#, 2, "Gavin", "Belson", 5550199, "GB02")
        tutor13b.Customers.AddCustomersRow("Pied Piper", #4/3/2024#, 1, "Richard", "Hendricks", 5550123, "RH03")
        ' The lookup ignores case here as well. If nothing matched, richard would be Nothing and
        ' the next line would fail on it.
        Dim richard As Object = tutor13b.Customers.FindByUserCode("rh03")
        Console.WriteLine("028 rh03: {0} {1} of {2}, one of {3} customers", richard.FirstName, richard.LastName, richard.Company, tutor13b.Customers.Count)
    End Sub

    ' 016 and 025: the Contacts tables; contacts still waiting for a call back.
    Private Sub Contacts()
        Dim tutor12 As New Tutor12.dsContacts()
        tutor12.Contacts.AddContactsRow("Anna", "Smith", 1, True, "Wants a quote", #5/1/2024#, 2, "AB01", "Acme", #4/30/2024#, 5551234, "")
        tutor12.Contacts.AddContactsRow("Bob", "Jones", 2, False, "Done", #5/2/2024#, 1, "CD02", "Globex", #5/1/2024#, 5555678, "")
        ' The filter expression selects only Anna's row, because Bob's Callback is False, so this
        ' prints 1.
        Console.WriteLine("Tutor12 call backs: {0}", tutor12.Contacts.Select("Callback = True").Length)

        Dim tutor10 As New Tutor10.dsContacts()
        ' This version orders the arguments differently from Tutor12. The 3 is the contact type,
        ' and the user code comes after company and phone.
        tutor10.Contacts.AddContactsRow("Carl", "Weber", 1, 3, True, "Send brochure", #5/3/2024#, "Hooli", 5550199, "EF03", "")
        For Each contact As Tutor10.dsContacts.ContactsRow In tutor10.Contacts.Select("Callback = True")
            Console.WriteLine("Tutor10 call back: {0} {1}, {2}", contact.FirstName, contact.LastName, contact.Comments)
        Next
    End Sub

    ' 022: composers with their dates; a living composer has no date of death.
    Private Sub ComposerDates()
        Dim ds As New Tutor17.dsComposer()
        ds.Composer.AddComposerRow("Ludwig van", "Beethoven", "Germany", #12/17/1770#, #3/26/1827#)
        ' NewComposerRow returns a row that is not yet in the table. Its fields can be filled one
        ' by one, and it joins the table only through AddComposerRow(living).
        Dim living As Tutor17.dsComposer.ComposerRow = ds.Composer.NewComposerRow()
        living.First = "Philip"
        living.Last = "Glass"
        living.Country = "USA"
        living.Birth = #1/31/1937#
        ' SetDeathNull stores DBNull. Reading Death after this would throw StrongTypingException.
        living.SetDeathNull()
        ds.Composer.AddComposerRow(living)
        For Each composer As Tutor17.dsComposer.ComposerRow In ds.Composer
            ' If() evaluates only the branch it chooses, so Death is never read for Glass. The
            ' {2:yyyy} format prints only the year, such as 1770.
            Console.WriteLine("{0} {1}: born {2:yyyy}, {3}", composer.First, composer.Last, composer.Birth, If(composer.IsDeathNull(), "living", "died " & composer.Death.Year))
        Next
    End Sub

End Module
