Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls

Public NotInheritable Class HiddenValueCalcEdit
  Inherits CalcEdit

  Protected Overrides Function ExtractParsedValue(e As ConvertEditValueEventArgs) As Object

    ' Both branches return e.Value, so a value set in the Parsing event comes back the same way as
    ' one parsed from text.
    If e.Handled Then Return e.Value 'was handled in Parsing event 
    Return e.Value 'value converted from text
  End Function

  <System.ComponentModel.Browsable(False), System.ComponentModel.Bindable(False), System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Hidden)>
  Public Overrides Property Text As String
    Get
      Return MyBase.Text
    End Get
    Set(value As String)
      MyBase.Text = value
    End Set
  End Property


  ''' <summary>
  ''' Reading Value always gives 0 and assignments are discarded, while the edit's content stays
  ''' reachable through Text.
  ''' </summary>
  Public Overrides Property Value As Decimal
    Get
      Return 0
    End Get
    Set(value As Decimal)
    End Set
  End Property

End Class
