' Declares two view contracts: one for an advanced search form that binds, filters, sets the
' cursor, prepares to close and exposes its Windows Forms Form, and one for a statewide popup that
' only binds data.
Imports TALMEBEX.ClinicServices.Interface.AdvancedSearch
Imports TALMEBEX.ClinicServices.Interface.Code
Imports TALMEBEX.ClinicServices.Interface.SystemParameter
Imports TALMEBEX.Infrastructure.Interface
Imports TALMEBEX.ClinicServices.Interface.ClinicServicesDataModule
Imports TALMEBEX.Infrastructure.Library
Imports System.Windows.Forms
Imports TALMEBEX.ClinicServices.Interface.ClinicProxy
Imports TALMEBEX.CSViewModule
Imports TALMEBEX.ClinicServices.Interface.Error
Imports TALMEBEX.ClinicServices.Interface.LAClinicCounty
Imports TALMEBEX.Infrastructure.Control

Public Interface IAdvancedSearchView
    Sub BindLaId()
    Sub BindData()
    Sub FilterValues()
    Sub BindFilteredList()
    ''' <summary>
    ''' Gives callers the underlying Form for Windows Forms work these members don't cover.
    ''' </summary>
    Function GetForm() As Form
    Sub SetCursor(ByVal theCursor As Cursor)
    Sub PrepareToClose()

End Interface

Public Interface IStateWidePopup
    Sub BindData()
End Interface
