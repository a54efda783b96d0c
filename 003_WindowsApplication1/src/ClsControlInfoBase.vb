Option Compare Text

''' <summary>
''' Pairs a control name with its info string. It is a plain holder and checks neither value.
''' </summary>
Public Class FieldAndInfo

    ' Contient le champ pour un control
    Public ControlName As String
    Public ControlInfo As String

    Public Sub New(pCtrlName As String, pCtrlInfo As String)

        ControlName = pCtrlName
        ControlInfo = pCtrlInfo

    End Sub

End Class

''' <summary>
''' Walks a form and collects its editable controls into FormControls. Containers are walked, not
''' added.
''' </summary>
Public Class ClsControlInfoBase
    Public ControlForm As DevExpress.XtraEditors.XtraForm
    ' Contient tous les controls du formulaire
    Public FormControls As New List(Of Windows.Forms.Control)
    ' Cette List contient la correspondance Control/Champ de la BD à rechercher
    Public Info As New List(Of FieldAndInfo)

    ' C'est la class associtée au contrôle, Ex. ClsCompte ----- (Facultatif)
    Private Pl_AllowedTypes As ArrayList

    ''' <summary>
    ''' Nothing by default.
    ''' </summary>
    Public moClassInstance As Object = Nothing
     

    ''' <summary>
    ''' Pl_AllowedTypes must exist before any AddAllControls call, because _AddOneControl reads it.
    ''' </summary>
    Public Sub New()

        Pl_DefineAllowedTypes()

    End Sub


    ''' <summary>
    ''' Fonction recursive qui rempli l'ensemble des controles
    ''' </summary>
    ''' <param name="ctrl">Minimum le USERCONTROL ou Le formulaire pare LStandardFormToDisplay.Current</param>
    ''' <remarks></remarks>
    Public Sub AddAllControls(ctrl As Object)
        ' Only the form itself is added. A container passed in directly is walked but not added.
        If TypeOf (ctrl) Is DevExpress.XtraEditors.XtraForm Then
            FormControls.Add(DirectCast(ctrl, Windows.Forms.Control))
        End If

        ' ctrl must be a Control, or TryCast gives Nothing and this line throws. Calling twice
        ' adds every control again.
        For Each oneControl As Object In TryCast(ctrl, Windows.Forms.Control).Controls
            _AddOneControl(oneControl)
        Next
    End Sub

    ''' <summary>
    ''' Types de base du programme
    ''' </summary>
    ''' <remarks>ON EN A BESOIN POUR GERER LE VERIFICATION D'UNICITE</remarks>
    Private Sub Pl_DefineAllowedTypes()

        Pl_AllowedTypes = New ArrayList()

        Pl_AllowedTypes.AddRange(New Object() _
                                {
                                    GetType(DevExpress.XtraEditors.TextEdit),
                                    GetType(DevExpress.XtraEditors.LookUpEdit),
                                    GetType(DevExpress.XtraEditors.DateEdit),
                                    GetType(DevExpress.XtraEditors.CheckEdit),
                                    GetType(DevExpress.XtraEditors.ComboBoxEdit),
                                    GetType(DevExpress.XtraEditors.SpinEdit),
                                    GetType(DevExpress.XtraEditors.CheckedComboBoxEdit),
                                    GetType(DevExpress.XtraEditors.PanelControl),
                                    GetType(Windows.Forms.GroupBox),
                                    GetType(DevExpress.XtraLayout.LayoutControl),
                                    GetType(DevExpress.XtraTab.XtraTabControl),
                                    GetType(DevExpress.XtraTab.XtraTabPage)
                                }
                            )
    End Sub

    ''' <summary>
    ''' Fonction recursive qui rempli l'outil d'un control
    ''' </summary>
    ''' <param name="ctrl"></param>
    ''' <remarks></remarks>
    Private Sub _AddOneControl(ctrl As Object)
        ' Contains matches the exact Type, so a control derived from an allowed type is skipped.
        If (Not Pl_AllowedTypes.Contains(ctrl.[GetType]())) Then
            Exit Sub
        End If

        ' Keep these cases in step with Pl_AllowedTypes. A type that is only listed there is
        ' neither added nor walked.
        Select Case ctrl.[GetType]().FullName
            Case GetType(DevExpress.XtraEditors.TextEdit).FullName, _
                    GetType(DevExpress.XtraEditors.LookUpEdit).FullName, _
                GetType(DevExpress.XtraEditors.DateEdit).FullName, _
                GetType(DevExpress.XtraEditors.CheckEdit).FullName, _
                GetType(DevExpress.XtraEditors.SpinEdit).FullName, _
                GetType(DevExpress.XtraEditors.ComboBoxEdit).FullName, _
                GetType(DevExpress.XtraEditors.CheckedComboBoxEdit).FullName


                FormControls.Add(DirectCast(ctrl, Windows.Forms.Control))

            ' Tab pages are reached because XtraTabPage is allowed under XtraTabControl.
            Case GetType(DevExpress.XtraLayout.LayoutControl).FullName, _
            GetType(DevExpress.XtraEditors.PanelControl).FullName, _
            GetType(Windows.Forms.GroupBox).FullName, _
            GetType(DevExpress.XtraTab.XtraTabControl).FullName, _
            GetType(DevExpress.XtraTab.XtraTabPage).FullName


                ' An empty container would add nothing, so it is skipped.
                If Not TryCast(ctrl, Windows.Forms.Control).HasChildren Then
                    Exit Sub
                End If

                ' The recursion depth equals the nesting depth. A nested container is not an
                ' XtraForm, so it is never added itself.
                AddAllControls(ctrl)

        End Select
    End Sub

End Class
