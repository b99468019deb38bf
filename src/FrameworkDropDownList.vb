''' <summary>
''' A DropDownList whose SelectedValue refuses a value that none of its items holds, with an
''' ArgumentOutOfRangeException, as the .NET Framework's does; Mono's keeps the selection as it was
''' instead. FillMobileSettings relies on that exception to report a stored value that a list lacks.
''' Web.config's tagMapping makes every asp:DropDownList one of these.
''' </summary>
Public Class FrameworkDropDownList
    Inherits System.Web.UI.WebControls.DropDownList

    Public Overrides Property SelectedValue As String
        Get
            Return MyBase.SelectedValue
        End Get
        Set(value As String)
            If Items.Count > 0 AndAlso Items.FindByValue(value) Is Nothing Then
                Throw New ArgumentOutOfRangeException("value", "'" & ID & "' has a SelectedValue which is invalid because it does not exist in the list of items.")
            End If
            MyBase.SelectedValue = value
        End Set
    End Property

End Class
