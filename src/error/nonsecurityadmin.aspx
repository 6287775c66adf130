<%@ Page Language="VB" %>

<!DOCTYPE html>

<html xmlns="http://www.w3.org/1999/xhtml">
<head>
    <title>Not a Security Administrator</title>
</head>
<body>
    You are not a Security Administrator for this feature, so you cannot use this page.
</body>
</html>
