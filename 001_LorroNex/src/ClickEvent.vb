''' <summary>
''' All classes in LorroNex need to be created within a single session. Any class which is created outside of a session will not get collected in the LorroNex repository.
''' </summary>
Public Class ClickEvent
#Region "Properties"
    ''' <summary>
    ''' This is the control which has been clicked in the <see cref="LorroNex.ClickEvent">ClickEvent</see> object.
    ''' </summary>
    Public Property Control As ControlInfo
    ''' <summary>
    ''' This is the form on which the <see cref="LorroNex.ClickEvent">ClickEvent</see> occured
    ''' </summary>
    Public Property ParentForm As FormInfo
    ''' <summary>
    ''' This is the point where the the current <see cref="LorroNex.ClickEvent">ClickEvent</see> object occured within the <see cref="LorroNex.FormInfo">FormInfo</see> object.
    ''' </summary>
    Public Property MouseCoordinates As Point
    ''' <summary>
    ''' This gets the time at which the ClickEvent object was created. Since ClickEvent objects are automatically generated the TimeStamp is a good indication of when the <see cref="LorroNex.ClickEvent">ClickEvent</see> object occured.
    ''' </summary>
    Public Property TimeStamp As Date
    ''' <summary>
    ''' The horizontal position of the click within the form's client area.
    ''' </summary>
    Public Property HorizontalPosition As Integer
    ''' <summary>
    ''' The vertical position of the click within the form's client area.
    ''' </summary>
    Public Property VerticalPosition As Integer
    ''' <summary>
    ''' A readable account of the click, such as "Clicked btnOK on frmMain".
    ''' </summary>
    Public Property NameInterpretted As String
#End Region

#Region "Constructors"
    ''' <summary>
    ''' Initializes a new instance of the <see cref="LorroNex.ClickEvent">ClickEvent</see> class.
    ''' </summary>
    Public Sub New(ByVal control As ControlInfo, ByVal parentForm As FormInfo, ByVal mouse As Point)
        ' The control and form are stored by reference as given.
        Me.Control = control
        Me.ParentForm = parentForm
        Me.MouseCoordinates = mouse
        ' The time is taken when this object is built, not read from the mouse event, so any delay
        ' before construction shifts it.
        Me.TimeStamp = DateTime.Now
    End Sub

    ''' <summary>
    ''' Leaves all properties at their defaults, including an unset TimeStamp. Only code inside this
    ''' assembly can call it.
    ''' </summary>
    Friend Sub New()

    End Sub

#End Region
End Class
