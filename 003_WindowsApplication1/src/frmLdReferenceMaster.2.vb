' Both properties return the ID value to use from their text box: "X" when the box is blank,
' otherwise the box text, except that when preference 16 is "True" and the box still shows its
' stored masked text, the stored full value is returned.
Option Compare Text

Imports LdSchil
Imports System.Windows.Forms
Imports CCMService.Entity
Imports DevExpress.XtraCharts
Imports Oracle.ManagedDataAccess.Client

Imports ChilkatDotNet4
Imports DevExpress.XtraCharts.ConstantLine
Imports DevExpress.XtraEditors.ViewInfo

Partial Public Class frmLdReferenceMaster
    Inherits FrmLdBase
    Implements IZensatroOperation, IOperationRole

#Region " Masking "


    Private ReadOnly Property AdditionalLSIN() As String
        Get
            ' A blank or whitespace-only box returns "X" before any masking check.
            If ctxtUniqueId.Text.Trim.Equals(String.Empty) = True Then
                Return "X"
            End If

            If (mcLdMain.PreferenceRow(16) = "True") Then

                ' Option Compare Text makes these comparisons case-insensitive, so the box must
                ' match the stored masked text apart from letter case and surrounding spaces.
                If (mcldmaskaadharnumber = ctxtUniqueId.Text.Trim And ctxtUniqueId.Text.Trim <> "") Then

                    Return mcldaadharnumber
                Else
                    ' Text the user has edited away from the mask is returned untrimmed.
                    Return ctxtUniqueId.Text
                End If

            Else
                Return ctxtUniqueId.Text
            End If

        End Get
    End Property
    ''' <summary>
    ''' Same rules as AdditionalLSIN, applied to the FATCA ID box and its own stored pair.
    ''' </summary>
    Private ReadOnly Property AdditionalFATCALSIN() As String
        Get

            If ctxtFatcaIDNumber.Text.Trim.Equals(String.Empty) = True Then
                Return "X"
            End If

            ' Masking New
            If (mcLdMain.PreferenceRow(16) = "True") Then

                If (mcFATCAmaskaadharnumber = ctxtFatcaIDNumber.Text.Trim And ctxtFatcaIDNumber.Text.Trim <> "") Then

                    Return mcFATCAaadharnumber
                Else
                    Return ctxtFatcaIDNumber.Text
                End If

            Else
                Return ctxtFatcaIDNumber.Text
            End If


        End Get
    End Property

#End Region
End Class
