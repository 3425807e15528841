// Stand-in for Telerik.Web.UI's jQuery include: hands the loaded jQuery on to the library's scripts.
$telerik.$ = jQuery;
