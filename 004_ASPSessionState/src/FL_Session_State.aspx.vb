''' <summary>
''' Page where the traveller picks dates and cities. It restyles both calendars on every load, and
''' on the button click it writes four session keys and sends the browser to the flight list page.
''' </summary>
Public Class Session_State
    Inherits System.Web.UI.Page
    Protected WithEvents lbl_ChangeColor As System.Web.UI.WebControls.Label
    Protected WithEvents cmd_Check_Flights As System.Web.UI.WebControls.Button

    Protected WithEvents cbo_Destination_City As System.Web.UI.WebControls.DropDownList

    Protected WithEvents cbo_Departure_City As System.Web.UI.WebControls.DropDownList
    Protected WithEvents Cal_Departure_Date As System.Web.UI.WebControls.Calendar
    Protected WithEvents Cal_Return_Date As System.Web.UI.WebControls.Calendar

#Region " Web Form Designer Generated Code "

    'This call is required by the Web Form Designer.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()

    End Sub

    Private Sub Page_Init(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Init
        'CODEGEN: This method call is required by the Web Form Designer
        'Do not modify it using the code editor.
        InitializeComponent()
    End Sub

#End Region

    Private Sub Cal_Departure_Date_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cal_Departure_Date.SelectionChanged


    End Sub

    ''' <summary>
    ''' FormatPage runs on every request, postbacks included. The styles are set in code each time
    ''' rather than only on the first load.
    ''' </summary>
    Private Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        FormatPage()

    End Sub
    ''' <summary>
    ''' Gives both calendars the same khaki body and bold steel-blue title bar, so the two date
    ''' pickers look alike.
    ''' </summary>
    Protected Sub FormatPage()

        With Cal_Return_Date
            .BackColor = System.Drawing.Color.Khaki
            With .TitleStyle
                .BackColor = System.Drawing.Color.SteelBlue
                .Font.Bold = True
            End With
        End With
        With Cal_Departure_Date
            .BackColor = System.Drawing.Color.Khaki
            With .TitleStyle
                .BackColor = System.Drawing.Color.SteelBlue
                .Font.Bold = True
            End With
        End With

    End Sub

    ''' <summary>
    ''' The four key names must match the ones Retrieve_Session_State.LoadFlights reads. If no date
    ''' is clicked, SelectedDate is DateTime.MinValue, so the stored text is the long date of 1
    ''' January 0001. Both lists need at least one item, because SelectedItem is read without a
    ''' check.
    ''' </summary>
    Protected Sub CheckFlights()

        ' The dates are stored as formatted text, not DateTime values, so the next page shows them
        ' exactly as formatted here, using the server's culture.
        Session.Item("Departure_Date") = Cal_Departure_Date.SelectedDate.ToLongDateString
        Session.Item("Return_Date") = Cal_Return_Date.SelectedDate.ToLongDateString
        Session.Item("Departure_City") = cbo_Departure_City.SelectedItem.Text
        Session.Item("Destination_City") = cbo_Destination_City.SelectedItem.Text


        ' The session values are written before the redirect, so the next request in the same
        ' session can read them.
        Response.Redirect("Retrieve_Session_State.aspx")

    End Sub

    Private Sub cmd_Check_Flights_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd_Check_Flights.Click

        CheckFlights()

    End Sub
End Class
