Friend Enum MyResourcesIcons

<System.ComponentModel.Description("bt_ativar.png")> _
ativar

<System.ComponentModel.Description("bt_previsualizar.png")> _
previsualizar

<System.ComponentModel.Description("trash.png")> _
delete

<System.ComponentModel.Description("trashNovo.png")> _
deleteNovo

End Enum
