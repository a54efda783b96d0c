' Loads a nominee's related records into two grids on the form, one for guarantor details and one
' for nominee details. Each loader asks objclientmaster.getnomineedetail for a string using its
' own request code, turns that string into a DataTable with BindGridRecord, binds the table to its
' grid and then passes a fixed list of column names to hideGridColumn for that grid's view. Both
' loaders write into the same form-level table field. Any exception is passed to errorHandler with
' this form.
Imports System.Data.OleDb
Imports TORVEDOR
Imports DevExpress.Charts.Native
Imports DevExpress.XtraLayout
Partial Public Class frmNomineeDetails
    Inherits DevExpress.XtraEditors.XtraForm

    ''' <summary>
    ''' Shared by both loaders, so after both have run it holds whichever table was bound last; the
    ''' two grids still keep their own DataSource references.
    ''' </summary>
    Dim scontingentdetail As DataTable
    Dim nomineeid As Integer


    ''' <summary>
    ''' Fills grconldguar for the given nominee id using request code 19, with an empty string
    ''' passed as the fourth argument.
    ''' </summary>
    Private Sub grfilldocumentguarantor(ByVal nomineeid As Integer)
        ' This local string shadows the form field of the same name, which is why the next lines
        ' use Me. to reach the DataTable field.
        Dim scontingentdetail As String = ""
        Try
            scontingentdetail = objclientmaster.getnomineedetail(BLOGIN_NAME, 19, nomineeid, "", nOrgId)
            ' nOrgId is passed both to the fetch and to BindGridRecord, so the same organisation
            ' id is used at both steps.
            Me.scontingentdetail = BindGridRecord(scontingentdetail, nOrgId)
            grconldguar.DataSource = Me.scontingentdetail
            ' The names passed for VIEW01 run without gaps from COLUMN01 to COLUMN27.
            hideGridColumn("COLUMN01", "VIEW01")
            hideGridColumn("COLUMN02", "VIEW01")
            hideGridColumn("COLUMN03", "VIEW01")
            hideGridColumn("COLUMN04", "VIEW01")
            hideGridColumn("COLUMN05", "VIEW01")
            hideGridColumn("COLUMN06", "VIEW01")
            hideGridColumn("COLUMN07", "VIEW01")
            hideGridColumn("COLUMN08", "VIEW01")
            hideGridColumn("COLUMN09", "VIEW01")
            hideGridColumn("COLUMN10", "VIEW01")
            hideGridColumn("COLUMN11", "VIEW01")
            hideGridColumn("COLUMN12", "VIEW01")
            hideGridColumn("COLUMN13", "VIEW01")
            hideGridColumn("COLUMN14", "VIEW01")
            hideGridColumn("COLUMN15", "VIEW01")
            hideGridColumn("COLUMN16", "VIEW01")
            hideGridColumn("COLUMN17", "VIEW01")
            hideGridColumn("COLUMN18", "VIEW01")
            hideGridColumn("COLUMN19", "VIEW01")
            hideGridColumn("COLUMN20", "VIEW01")
            hideGridColumn("COLUMN21", "VIEW01")
            hideGridColumn("COLUMN22", "VIEW01")
            hideGridColumn("COLUMN23", "VIEW01")
            hideGridColumn("COLUMN24", "VIEW01")
            hideGridColumn("COLUMN25", "VIEW01")
            hideGridColumn("COLUMN26", "VIEW01")
            hideGridColumn("COLUMN27", "VIEW01")
        Catch ex As Exception
            ' If the fetch or BindGridRecord throws, the grid's DataSource and the shared field
            ' are left as they were before this call.
            errorHandler(ex, Me)
        End Try

    End Sub
    ''' <summary>
    ''' Fills grconldnom in the same way as the guarantor loader, but uses request code 18 and view
    ''' VIEW02.
    ''' </summary>
    Private Sub grfilldocumentnominee(ByVal nomineeid As Integer)

        Dim scontingentdetail As String = ""
        Try

            scontingentdetail = objclientmaster.getnomineedetail(BLOGIN_NAME, 18, nomineeid, "", nOrgId)
            Me.scontingentdetail = BindGridRecord(scontingentdetail, nOrgId)
            grconldnom.DataSource = Me.scontingentdetail
            ' This list covers COLUMN02 through COLUMN30, although not in order, and COLUMN01 is
            ' never passed for VIEW02.
            hideGridColumn("COLUMN02", "VIEW02")
            hideGridColumn("COLUMN03", "VIEW02")
            hideGridColumn("COLUMN04", "VIEW02")
            hideGridColumn("COLUMN05", "VIEW02")
            hideGridColumn("COLUMN06", "VIEW02")
            hideGridColumn("COLUMN07", "VIEW02")
            hideGridColumn("COLUMN08", "VIEW02")
            hideGridColumn("COLUMN09", "VIEW02")
            hideGridColumn("COLUMN10", "VIEW02")
            hideGridColumn("COLUMN11", "VIEW02")
            hideGridColumn("COLUMN12", "VIEW02")
            hideGridColumn("COLUMN13", "VIEW02")
            hideGridColumn("COLUMN14", "VIEW02")
            hideGridColumn("COLUMN15", "VIEW02")
            hideGridColumn("COLUMN16", "VIEW02")
            hideGridColumn("COLUMN17", "VIEW02")
            hideGridColumn("COLUMN18", "VIEW02")
            hideGridColumn("COLUMN19", "VIEW02")
            hideGridColumn("COLUMN20", "VIEW02")
            hideGridColumn("COLUMN21", "VIEW02")
            hideGridColumn("COLUMN28", "VIEW02")
            hideGridColumn("COLUMN29", "VIEW02")
            hideGridColumn("COLUMN24", "VIEW02")
            hideGridColumn("COLUMN25", "VIEW02")
            hideGridColumn("COLUMN26", "VIEW02")
            hideGridColumn("COLUMN27", "VIEW02")
            hideGridColumn("COLUMN22", "VIEW02")
            hideGridColumn("COLUMN23", "VIEW02")
            hideGridColumn("COLUMN30", "VIEW02")
        Catch ex As Exception
            errorHandler(ex, Me)
        End Try

    End Sub

End Class
