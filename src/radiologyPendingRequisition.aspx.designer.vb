Partial Public Class Radiology_RadiologyPendingRequisition

    '''<summary>
    '''divLoadMessage control.
    '''</summary>
    Protected WithEvents divLoadMessage As Global.System.Web.UI.UpdateProgress

    '''<summary>
    '''LBlvvip control.
    '''</summary>
    Protected WithEvents LBlvvip As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''LBLvip control.
    '''</summary>
    Protected WithEvents LBLvip As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''LBLhp control.
    '''</summary>
    Protected WithEvents LBLhp As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''LBLip control.
    '''</summary>
    Protected WithEvents LBLip As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''LBLop control.
    '''</summary>
    Protected WithEvents LBLop As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''LBLemergency control.
    '''</summary>
    Protected WithEvents LBLemergency As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''LBLtotal control.
    '''</summary>
    Protected WithEvents LBLtotal As Global.System.Web.UI.WebControls.Label

    '''<summary>
    '''txtFromDate control.
    '''</summary>
    Protected WithEvents txtFromDate As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''txtToDate control.
    '''</summary>
    Protected WithEvents txtToDate As Global.System.Web.UI.HtmlControls.HtmlInputText

    '''<summary>
    '''CmbCategory control.
    '''</summary>
    Protected WithEvents CmbCategory As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''ddlType control.
    '''</summary>
    Protected WithEvents ddlType As Global.System.Web.UI.WebControls.DropDownList

    '''<summary>
    '''btnSearch control.
    '''</summary>
    Protected WithEvents btnSearch As Global.System.Web.UI.HtmlControls.HtmlInputButton

    '''<summary>
    '''DivSelection control.
    '''</summary>
    Protected WithEvents DivSelection As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''rptPendingList control.
    '''</summary>
    Protected WithEvents rptPendingList As Global.System.Web.UI.WebControls.Repeater

    '''<summary>
    '''UpdParameter control.
    '''</summary>
    Protected WithEvents UpdParameter As Global.System.Web.UI.UpdatePanel

    '''<summary>
    '''Div1 control.
    '''</summary>
    Protected WithEvents Div1 As Global.System.Web.UI.HtmlControls.HtmlGenericControl

    '''<summary>
    '''Button1 control.
    '''</summary>
    Protected WithEvents Button1 As Global.System.Web.UI.HtmlControls.HtmlInputButton

    '''<summary>
    '''Button2 control.
    '''</summary>
    Protected WithEvents Button2 As Global.System.Web.UI.HtmlControls.HtmlInputButton

    '''<summary>
    '''divRadChecklist control.
    '''</summary>
    Protected WithEvents divRadChecklist As Global.System.Web.UI.HtmlControls.HtmlGenericControl

End Class
