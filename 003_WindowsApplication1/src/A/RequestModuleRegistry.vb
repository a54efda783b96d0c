' Builds a Hashtable, once at construction, that maps each of six ProfileRequestType values to a
' RequestModuleInfo. Each entry holds a module type, an entity type and an index, plus the
' caption, small image and name read from the matching nvItem member of the given form. Those form
' members must already exist when the registry is constructed, because their properties are read
' right away. Dispose then releases both the table and the form reference.
Imports WindowsApplication1
Namespace Global.A
    Friend Class RequestModuleRegistry
        Implements IDisposable

        Private _form As FrmDalvezoPCR
        Friend ModuleTable As Hashtable
        Private disposedValue As Boolean

        Public Sub New(ByVal form As FrmDalvezoPCR)
            _form = form
            LoadModules()
        End Sub

        Private Sub LoadModules()
            ModuleTable = New Hashtable()
            ' Hashtable.Add throws ArgumentException on a duplicate key, so each
            ' ProfileRequestType can appear only once; the indexes run from 0 to 5 in the order
            ' the entries are added.
            ModuleTable.Add(ProfileRequestType.NameSignChange, New RequestModuleInfo(GetType(UCNameRequest), _form.nvItemName.Caption, _form.nvItemName.SmallImage, _form.nvItemName.Name, GetType(NameSignRequest), 0))
            ModuleTable.Add(ProfileRequestType.Nominee, New RequestModuleInfo(GetType(UCNomineeTradingDPRequest), _form.nvItemDPTrading.Caption, _form.nvItemDPTrading.SmallImage, _form.nvItemDPTrading.Name, GetType(NomineeRequest), 1))
            ModuleTable.Add(ProfileRequestType.Address_Contact, New RequestModuleInfo(GetType(UCAddressContactRequest), _form.nvItemAddress.Caption, _form.nvItemAddress.SmallImage, _form.nvItemAddress.Name, GetType(AddressContRequest), 2))
            ModuleTable.Add(ProfileRequestType.Bank_DPDetails_Expose, New RequestModuleInfo(GetType(UCBankDPExposRequest), _form.nvItemBank.Caption, _form.nvItemBank.SmallImage, _form.nvItemBank.Name, GetType(BankDPExposureRequest), 3))
            ModuleTable.Add(ProfileRequestType.ThirdPartyAuthorisation, New RequestModuleInfo(GetType(UCThirdPartyRequest), _form.nvItemThirdPartyAutho.Caption, _form.nvItemThirdPartyAutho.SmallImage, _form.nvItemThirdPartyAutho.Name, GetType(ThirdPartyRequest), 4))
            ModuleTable.Add(ProfileRequestType.E_Contract_DietActivation, New RequestModuleInfo(GetType(UCEContDietSegRequest), _form.nvItemEContract_Diet.Caption, _form.nvItemEContract_Diet.SmallImage, _form.nvItemEContract_Diet.Name, GetType(EContDietRequest), 5))
        End Sub

        Protected Overridable Sub Dispose(ByVal disposing As Boolean)
            If Not Me.disposedValue Then
                If disposing Then
                    ' After disposal, ModuleTable is Nothing, so any later lookup through it will
                    ' fail.
                    ModuleTable = Nothing
                    _form = Nothing
                End If
            End If
            ' The flag is set even when disposing is False, so any repeated call does nothing.
            Me.disposedValue = True
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Dispose(True)
            GC.SuppressFinalize(Me)
        End Sub

    End Class
End Namespace
