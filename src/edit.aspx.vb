Imports System.Data.SqlClient
Imports System.Web.Configuration
Imports Telerik.Web.UI

Partial Class admin_passwordgenerator_edit
    Inherits System.Web.UI.Page

End Class
