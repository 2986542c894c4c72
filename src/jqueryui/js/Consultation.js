function ShowError(title, message) {
    alert(title + ': ' + message);
}
