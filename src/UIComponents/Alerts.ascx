<%@ Control %>
<div id="divAlert" style="display: none; position: fixed; top: 30%; left: 35%; width: 30%; z-index: 200;
    background-color: #fff; border: 1px solid #888;">
    <div id="divAlertTitle" style="background-color: #c7dbec; color: #123; font-weight: bold; padding: 6px;"></div>
    <div id="divAlertMessage" style="padding: 10px;"></div>
    <div style="text-align: right; padding: 6px;">
        <input type="button" value="OK" onclick="$('#divAlert').hide();" /></div>
</div>
<script type="text/javascript">
    function ShowError(title, message) {
        $('#divAlertTitle').text(title);
        $('#divAlertMessage').text(message);
        $('#divAlert').show();
    }
</script>
