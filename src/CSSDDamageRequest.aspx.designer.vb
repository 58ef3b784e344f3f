Partial Public Class CSSD_CSSDDamageRequest

    '''<summary>
    '''DamageAspx_ScriptManager control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents DamageAspx_ScriptManager As Global.System.Web.UI.ScriptManager

    '''<summary>
    '''divLoadMessage control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents divLoadMessage As Global.System.Web.UI.UpdateProgress

    '''<summary>
    '''hdn_pageState control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hdn_pageState As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hfDecimalCount control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hfDecimalCount As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdn_outLetCode control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hdn_outLetCode As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdn_damageCode control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hdn_damageCode As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''hdn_UserCode control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents hdn_UserCode As Global.System.Web.UI.HtmlControls.HtmlInputHidden

    '''<summary>
    '''div_DamageId control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents div_DamageId As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''div_outLetName control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents div_outLetName As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''div_systemDate control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents div_systemDate As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''div_UserName control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents div_UserName As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txt_Totalamount control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txt_Totalamount As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txt_desc control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents txt_desc As Global.System.Web.UI.HtmlControls.HtmlTextArea

    '''<summary>
    '''Rptr_DamageList control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Rptr_DamageList As Global.System.Web.UI.WebControls.Repeater

    '''<summary>
    '''div_DamageList control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents div_DamageList As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''rptDamageReqItems control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents rptDamageReqItems As Global.System.Web.UI.WebControls.Repeater

    '''<summary>
    '''Rptr_DamageItemView control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents Rptr_DamageItemView As Global.System.Web.UI.WebControls.Repeater

    '''<summary>
    '''RptrDamageHistory control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents RptrDamageHistory As Global.System.Web.UI.WebControls.Repeater

    '''<summary>
    '''btnViewPrevious control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents btnViewPrevious As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''SaveButton control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents SaveButton As Global.System.Web.UI.WebControls.Button

    '''<summary>
    '''DamageAspx_UpdatePanel control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents DamageAspx_UpdatePanel As Global.System.Web.UI.UpdatePanel

    '''<summary>
    '''form1 control.
    '''</summary>
    '''<remarks>
    '''Auto-generated field.
    '''To modify move field declaration from designer file to code-behind file.
    '''</remarks>
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm

End Class
