' Names the UTI masters' files call (group B-IDBI-UTI-masters) that no file of this program holds.

''' <summary>The SIP details screen's field piece declares four notifications of its detail grid; nothing raises them.</summary>
Public Delegate Sub DetailsNotify1Handler()
Public Delegate Sub DetailsNotify2Handler()
Public Delegate Sub DetailsNotify3Handler()
Public Delegate Sub DetailsNotify4Handler()
