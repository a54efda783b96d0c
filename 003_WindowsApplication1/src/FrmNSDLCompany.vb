Option Compare Text

Partial Class FrmNSDLCompany
  Inherits WindowsApplication1.FrmNSDLBase

  Private WithEvents imageCollection1 As DevExpress.Utils.ImageCollection

  ''' <summary>
  ''' Reads as an empty string while mCucat equals AutoCreate.TrueConstant; otherwise returns
  ''' whatever was last assigned. Callers get an Object either way, because IIf returns Object.
  ''' </summary>
  Private Property NewValue() As Object
    Get
      ' The getter leaves mNewValue untouched, so a read while mCucat equals
      ' AutoCreate.TrueConstant keeps the stored value. Changing mCucat afterwards brings
      ' the stored value back. IIf evaluates both arguments every time, so keep them free
      ' of side effects.
      Return IIf(mCucat = AutoCreate.TrueConstant, "", mNewValue)
    End Get
    Set(ByVal value As Object)
      ' The setter stores the value as given, without any check; blanking only ever happens on
      ' read.
      mNewValue = value
    End Set
  End Property

  Private Sub FrmNSDLCompany_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    ' Runs on every load, so this automation menu item is hidden each time the form opens,
    ' whatever state the inherited menu bar had before.
    mnuBarAutomate.SetBarItemVisibility("", False)
  End Sub

  Private Sub FrmNSDLCompany_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
    Dispose()
  End Sub

End Class
