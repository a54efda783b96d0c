' Handles part of the request form's user actions: two buttons open modal dialogs; double-clicking
' the upload tabs gathers the stored form and document image paths from dtImagePath and opens a
' viewer; and switching the inner tab records its caption in innerTabPageName. ProfileRequest
' holds the metadata for one profile request type, and ProfileRequestDict builds a Hashtable of
' six such entries keyed by ProfileRequestType. It reads captions, icons and names from the form's
' navigation items, so those items must already exist when the dictionary is built. Option Compare
' Text makes every string comparison in this file case-insensitive.
Option Compare Text

Imports DevExpress.XtraTab
Imports CCMBusinessLogic
Imports CCMBusinessEntities
Imports DevExpress.Spreadsheet
Imports DevExpress.Office.Utils
Imports DevExpress.XtraRichEdit
Imports DalvezoAssociate
Imports AxImgeditLibCtl
Imports DevExpress.XtraRichEdit.API.Native
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.Export
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraVerticalGrid.Rows
Imports DevExpress.XtraPrinting
Imports CCMService.Entity


Partial Public Class FrmDalvezoPCR
    Inherits DevExpress.XtraEditors.XtraForm

    Private Sub cmd_priviousimage_Click(sender As Object, e As EventArgs) Handles cmd_priviousimage.Click
        Dim frmObj As New frmPriviousImage
        frmObj.ShowDialog(Me)
    End Sub

    Private Sub cmd_changedt_Click(sender As Object, e As EventArgs) Handles cmd_changedt.Click
        Dim frm As New frmPcrChangesDetails
        frm.ShowDialog(Me)
    End Sub

    Private Sub navCtrl_ReqStages_Click(sender As Object, e As EventArgs) Handles navCtrl_ReqStages.Click


    End Sub
    ''' <summary>
    ''' Only the first non-blank path is passed to the viewer, together with the whole table and the
    ''' caption of the selected outer tab.
    ''' </summary>
    Private Sub tabCtrlUploadDoc_DoubleClick(sender As Object, e As EventArgs) Handles tabCtrlUploadDoc.DoubleClick
        Try

            Dim imagepath As String = ""
            dtImagePath = dtImagePath

            Dim formOrDoc As String = ""
            formOrDoc = tabCtrl_DOCForm.SelectedTabPage.Text.ToString()
            Dim selectedIndex As Integer = 0

            selectedIndex = tabCtrlUploadDoc.SelectedTabPageIndex

            Dim totalPath As Integer = 0
            Dim imagePaths As New ArrayList

            ' Each row adds at most two paths, its form path before its doc path. With row 0
            ' holding only a form path and row 1 holding both, the list is the row 0 form path,
            ' then the row 1 form and doc paths, so totalPath is 3 and the viewer opens the row 0
            ' form path.
            For i = 0 To dtImagePath.Rows.Count - 1
                If Not dtImagePath.Rows(i)("ImagepathForm").ToString.Trim = "" Then
                    imagepath = dtImagePath.Rows(i)("ImagepathForm").ToString.Trim

                    If Not imagepath = "" Then
                        imagePaths.Add(imagepath)
                        totalPath = totalPath + 1
                    End If

                End If

                If Not dtImagePath.Rows(i)("ImagepathDoc").ToString.Trim = "" Then
                    imagepath = dtImagePath.Rows(i)("ImagepathDoc").ToString.Trim

                    If Not imagepath = "" Then
                        imagePaths.Add(imagepath)
                        totalPath = totalPath + 1
                    End If

                End If

            Next

            ' totalPath always equals imagePaths.Count, so this branch runs only when at least one
            ' non-blank path exists.
            If Not totalPath = 0 Then
                imagepath = imagePaths(0).ToString
                Dim frm As frmVSign = frmVSign
                frm.loadimage(imagepath, dtImagePath, formOrDoc)
                frm.Text = "View Document"
                frm.ShowDialog(Me)
                frm = Nothing
            Else
                ' When no path is found, the message names the selected tab and the current
                ' requestname, for example "Form Image Not Uploaded for ...".
                Dim msg As String = formOrDoc & " Image Not Uploaded for " & requestname & " Request . "
                ZensatroShowMessage(msg, requestname, MessageBoxButtons.OK, MessageBoxIcon.Information, Nothing)
            End If

        Catch ex As Exception
            ' Any exception, including a missing ImagepathForm or ImagepathDoc column, is handed
            ' to CatchOperations with this form.
            CatchOperations(ex, Me)
        End Try
    End Sub

    Private Sub tabCtrl_DOCForm_SelectedPageChanged(sender As Object, e As TabPageChangedEventArgs)
        Dim pageindex As Integer = 0

        pageindex = tabCtrl_DOCForm.SelectedTabPageIndex()
        ' SelectedTabPageIndex is -1 when no page is selected, so innerTabPageName keeps its
        ' previous value in that case.
        If pageindex >= 0 Then
            innerTabPageName = tabCtrl_DOCForm.TabPages.Item(pageindex).Text.ToString()
        End If

    End Sub

    ''' <summary>
    ''' No explicit values are given, so RequestSave is 0, AcceptReject is 1 and
    ''' PhysicalFormReceived is 2.
    ''' </summary>
    Friend Enum ProcedureCall

        RequestSave
        AcceptReject
        PhysicalFormReceived

    End Enum

End Class
Class ProfileRequest
    ''Note: Don't use s_e_t properties. This class is initialized by using Constructor
    Public Property RequestType As Integer 'ProfileRequestType
    'This will be as any usercontrol class. But we need base class of that control.
    'ProblemStatement: We know one of the subclasses of that Control. We need the Base Class
    'NEED: To attach this User Control to tab page
    Public Property UserControl As Object
    ''' <summary>
    ''' The dictionary stores a Type here and in UserControl, not an instance, so any consumer must
    ''' create the object from that Type.
    ''' </summary>
    Public Property UserCtrStruct As Object
    Public Property TabName As String
    Public Property Icon As Image
    Public Property NavItemName As String
    Public Property SingleCaption As String

    ''' <summary>
    ''' SingleCaption is not set here and stays Nothing unless it is assigned later.
    ''' </summary>
    Public Sub New(ByVal UCtrl As Object, _
                                ByVal TabName As String, _
                                ByVal Icon As Image, _
                                ByVal NavItemName As String, _
                                ByVal UserCtrlStruct As Object, ByVal RequestType As Integer)
        Me.UserControl = UCtrl
        Me.TabName = TabName
        Me.Icon = Icon
        Me.NavItemName = NavItemName
        Me.UserCtrStruct = UserCtrlStruct
        Me.RequestType = RequestType
    End Sub



End Class

Class ProfileRequestDict
    Implements IDisposable
    'Note: Don't use Setter properties.This class is initilized by using constructor
    Dim frmDalvezo As FrmDalvezoPCR
    ''' <summary>
    ''' Keys are boxed ProfileRequestType values. Hashtable.Add throws on a duplicate key, so each
    ''' type can be added only once.
    ''' </summary>
    Friend ProfileRequests As Hashtable 'Dictionary(Of ProfileRequestType, ProfileRequest)

    Public Sub New(ByVal Frm As FrmDalvezoPCR)
        frmDalvezo = Frm
        CreateDictionary()
    End Sub

    ''' <summary>
    ''' Captions, images and names are copied once from the navigation items at construction. Later
    ''' changes to those items do not reach these entries unless the dictionary is rebuilt.
    ''' </summary>
    Private Sub CreateDictionary()
        ProfileRequests = New Hashtable
        ' The final argument passes the request type value where the constructor expects an
        ' Integer.
        ProfileRequests.Add(ProfileRequestType.NameSignChange, New ProfileRequest(GetType(UCNameRequest),
                                                          frmDalvezo.nvItemName.Caption,
                                                          frmDalvezo.nvItemName.SmallImage,
                                                          frmDalvezo.nvItemName.Name, GetType(NameSignRequest), RequestType.NameSignChange))
        ProfileRequests.Add(ProfileRequestType.Nominee, New ProfileRequest(GetType(UCNomineeTradingDPRequest),
                                                         frmDalvezo.nvItemDPTrading.Caption,
                                                         frmDalvezo.nvItemDPTrading.SmallImage,
                                                            frmDalvezo.nvItemDPTrading.Name, GetType(NomineeRequest), RequestType.Nominee))
        ProfileRequests.Add(ProfileRequestType.Address_Contact, New ProfileRequest(GetType(UCAddressContactRequest),
                                                         frmDalvezo.nvItemAddress.Caption,
                                                         frmDalvezo.nvItemAddress.SmallImage,
                                                          frmDalvezo.nvItemAddress.Name, GetType(AddressContRequest), RequestType.Address_Contact))

        ProfileRequests.Add(ProfileRequestType.Bank_DPDetails_Expose, New ProfileRequest(GetType(UCBankDPExposRequest),
                                                         frmDalvezo.nvItemBank.Caption,
                                                         frmDalvezo.nvItemBank.SmallImage,
                                                              frmDalvezo.nvItemBank.Name, GetType(BankDPExposureRequest), RequestType.Bank_DPDetails_Expose))


        ProfileRequests.Add(ProfileRequestType.ThirdPartyAuthorisation, New ProfileRequest(GetType(UCThirdPartyRequest),
                                                         frmDalvezo.nvItemThirdPartyAutho.Caption,
                                                         frmDalvezo.nvItemThirdPartyAutho.SmallImage,
                                                         frmDalvezo.nvItemThirdPartyAutho.Name, GetType(ThirdPartyRequest), RequestType.ThirdPartyAuthorisation))
        ProfileRequests.Add(ProfileRequestType.E_Contract_DietActivation, New ProfileRequest(GetType(UCEContDietSegRequest),
                                                         frmDalvezo.nvItemEContract_Diet.Caption,
                                                         frmDalvezo.nvItemEContract_Diet.SmallImage,
                                                              frmDalvezo.nvItemEContract_Diet.Name, GetType(EContDietRequest), RequestType.E_Contract_DietActivation))

    End Sub


    ''' <summary>
    ''' This flag ensures the references are released only once, no matter how many times Dispose is
    ''' called.
    ''' </summary>
    Private disposedValue As Boolean

    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            ' Only references are dropped here. The form itself is not disposed, because this
            ' class does not own it.
            If disposing Then
                ProfileRequests = Nothing
                frmDalvezo = Nothing
            End If
        End If
        ' The flag is set even when disposing is False, so a later Dispose(True) will not clear
        ' the references.
        Me.disposedValue = True
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        ' Following the standard dispose pattern, this tells the garbage collector not to call a
        ' finalizer for this object.
        GC.SuppressFinalize(Me)
    End Sub
End Class
