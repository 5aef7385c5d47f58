' Shows a car's details for the make sent by a client callback. The handler builds a
' BussinessLayer_Car, whose constructor queries the Car table of the Access file beside the
' requested page. It then copies the make, model, style, description and image URL into the labels
' and the image. Database exceptions are not caught in this handler.
Imports System.Xml.XPath
Imports System.Data
Imports System.Data.OleDb
Imports System.Text
Imports System.IO

Imports BeldeRia.WebControls

Namespace Callback
Public Class SimpleCallback
	Inherits System.Web.UI.UserControl

#Region " Web Form Designer Generated Code "

    '	'This call is required by the Web Form Designer.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()

    End Sub

    Protected Overrides Sub OnInit(ByVal e As System.EventArgs)
        '        'CODEGEN: This method call is required by the Web Form Designer
        '        'Do not modify it using the code editor.
        InitializeComponent()
        MyBase.OnInit(e)
    End Sub

#End Region

#Region "Add following code when switching from Server event to client Callback "
    ' BEGIN: Add following code when switching from Server event to client Callback
    Protected WithEvents Callback1 As BeldeRia.WebControls.Callback

    ''' <summary>
    ''' If no row matches, every property is still Nothing, and the labels and image are set from
    ''' Nothing.
    ''' </summary>
    Private Sub Callback1_Execute(ByVal sender As Object, ByVal e As BeldeRia.WebControls.CallbackEventArgs) Handles Callback1.Execute
        Dim carMake As String = e.Parameter
        Dim bizObj As New BussinessLayer_Car(carMake, Request.PhysicalPath)
        Me.lCarMake.Text = bizObj.Make
        Me.lCarModel.Text = bizObj.Model
        Me.lCarStyle.Text = bizObj.Style
        Me.lCarDescription.Text = bizObj.Description
        Me.imgCar.ImageUrl = bizObj.ImageUrl

    End Sub
    ' END: Add following code when switching from Server event to client Callback 
#End Region

    Protected lCarMake As System.Web.UI.WebControls.Label
    Protected imgCar As System.Web.UI.WebControls.Image
	Protected RadioButtonList1 As System.Web.UI.WebControls.RadioButtonList
	Protected lCarModel As System.Web.UI.WebControls.Label
	Protected lCarStyle As System.Web.UI.WebControls.Label
	Protected lCarDescription As System.Web.UI.WebControls.Label
	Protected carTable As System.Collections.Hashtable
	Protected demoTab As DemoTabControl

	Private Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub
End Class

''' <summary>
''' Holds one Car row. The parameterless constructor leaves every field Nothing so values can be set
''' through the properties, while the other constructor fills them straight from the database.
''' </summary>
Friend Class BussinessLayer_Car
    Private m_imageUrl As String
    Private m_Make As String
    Private m_Model As String
    Private m_Style As String
    Private m_Description As String

    Public Sub New()
    End Sub

    ''' <summary>
    ''' dbPhysicalPath is the page's physical path, not the database path itself, and the .mdb file
    ''' is expected in that same folder.
    ''' </summary>
    Public Sub New(ByVal make As String, ByVal dbPhysicalPath As String)
        GetCarFromTable(make, dbPhysicalPath)
    End Sub

    Public Property ImageUrl() As String
        Get
            Return m_imageUrl
        End Get
        Set(ByVal Value As String)
            m_imageUrl = Value
        End Set
    End Property

    Public Property Make() As String
        Get
            Return m_Make
        End Get
        Set(ByVal Value As String)
            m_Make = Value
        End Set
    End Property

    Public Property Model() As String
        Get
            Return m_Model
        End Get
        Set(ByVal Value As String)
            m_Model = Value
        End Set
    End Property

    Public Property Style() As String
        Get
            Return m_Style
        End Get
        Set(ByVal Value As String)
            m_Style = Value
        End Set
    End Property

    Public Property Description() As String
        Get
            Return m_Description
        End Get
        Set(ByVal Value As String)
            m_Description = Value
        End Set
    End Property


    Private Sub GetCarFromTable(ByVal make As String, ByVal dbPhysicalPath As String)
        Dim db = System.IO.Path.GetDirectoryName(dbPhysicalPath)

        db = System.IO.Path.Combine(db, "callback_demo.mdb")

        Dim connstr As String = "Provider=Microsoft.Jet.OLEDB.4.0; Data Source=" + db

        Using conn As New OleDbConnection(connstr)
            conn.Open()
            DoExecuteDBCmd(conn, make)
        End Using
    End Sub

    ''' <summary>
    ''' Columns are read by position: 1 make, 2 model, 3 style, 4 description and 5 image URL, with
    ''' column 0 skipped. If several rows share the make, the last one read wins. GetString throws
    ''' on a null column, so each of these columns must hold text.
    ''' </summary>
    Private Sub DoExecuteDBCmd(ByVal conn As OleDbConnection, ByVal make As String)
        Dim sqlstr As String = "Select * from Car Where make=?"
        Dim cmd As New OleDbCommand

        cmd.Connection = conn
        cmd.CommandText = sqlstr
        ' A make of Nothing is sent as an empty string, which then matches only rows whose make is
        ' empty.
        cmd.Parameters.Add(New OleDbParameter("make", If(make, String.Empty)))

        Using r As OleDbDataReader = cmd.ExecuteReader()
            While r.Read()
                m_Make = r.GetString(1)
                m_Model = r.GetString(2)
                m_Style = r.GetString(3)
                m_Description = r.GetString(4)
                m_imageUrl = r.GetString(5)
            End While
        End Using
    End Sub

End Class
End Namespace
