<%@ Page Language="vb" %>
<!DOCTYPE HTML PUBLIC "-//W3C//DTD HTML 4.0 Transitional//EN">
<HTML>
	<HEAD>
		<title>validation2</title>
	</HEAD>
	<body>
		Thank you. Your details were accepted.
	</body>
</HTML>
