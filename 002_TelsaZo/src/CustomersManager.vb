''' <summary>
''' The customer list: the generic record screen set up for the Customers table that the sale
''' screens read (active customers, their payment terms, receivable account and vehicle number).
''' Balance starts at 0 and is then moved only by sales and returns, so it is shown read-only.
''' </summary>
Public Class CustomersManager
    Inherits LansatoEntityFormSimple

    Public Sub New()
        MyBase.New()
        Title = "Customers"
        DBTableName = "Customers"
        DBKeyColumnName = "Code"
        EntityList.Add(New EntityClass("Customer", "Code", "Code", EntityClass.ValidationRules.IsNumeric, EntityClass.FieldVisibility.Show, EntityClass.ControlTypes.TextBox, "MaxID", False))
        EntityList.Add(New EntityClass("Customer", "Name", "Name", EntityClass.ValidationRules.NotEmpty, EntityClass.FieldVisibility.Show, EntityClass.ControlTypes.TextBox, String.Empty, False))
        EntityList.Add(New EntityClass("Accounts", "TermsCode", "Payment Terms", EntityClass.ValidationRules.OptionalValue, EntityClass.FieldVisibility.Show, EntityClass.ControlTypes.LookupEdit, Nothing, False))
        EntityList.Add(New EntityClass("Accounts", "ReceivableAccountCode", "Payment Account", EntityClass.ValidationRules.OptionalValue, EntityClass.FieldVisibility.Show, EntityClass.ControlTypes.LookupEdit, Nothing, False))
        EntityList.Add(New EntityClass("Customer", "VehicleNo", "Vehicle No", EntityClass.ValidationRules.OptionalValue, EntityClass.FieldVisibility.Show, EntityClass.ControlTypes.TextBox, String.Empty, False))
        EntityList.Add(New EntityClass("Accounts", "Balance", "Balance", EntityClass.ValidationRules.IsNumeric, EntityClass.FieldVisibility.Show, EntityClass.ControlTypes.TextBoxReadOnly, 0, False))
        EntityList.Add(New EntityClass("Customer", "IsActive", "Active", EntityClass.ValidationRules.OptionalValue, EntityClass.FieldVisibility.Hide, EntityClass.ControlTypes.CheckBox, True, False))
        LookupEditInfoList.Add(New LookupEditDBInfo With {.PopulateForColumnName = "TermsCode", .DBTableName = "Terms", .ValueMember = "Code", .DisplayMember = "Description"})
        LookupEditInfoList.Add(New LookupEditDBInfo With {.PopulateForColumnName = "ReceivableAccountCode", .DBTableName = "ChartOfAccounts", .ValueMember = "AccountCode", .DisplayMember = "Name"})
    End Sub
End Class
