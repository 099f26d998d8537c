// Reference popup: resting the pointer on a >>N link shows post N in a box.
// fncLoadJs replaces the text colour #000000 and the background #ffffff.
var popupBox = null;

function popupLink(e) {
	var el = e.target || e.srcElement;
	while (el && el.nodeName != "A") el = el.parentNode;
	if (el && /#\d+/.test(el.href) && el.innerHTML.indexOf("&gt;&gt;") == 0) return el;
	return null;
}

function popupShow(e) {
	e = e || window.event;
	var link = popupLink(e);
	if (!link) return;
	var num = link.href.match(/#(\d+)/)[1];
	var anchors = document.getElementsByTagName("a");
	var dt = null, dd = null;
	for (var i = 0; i < anchors.length; i++) {
		if (anchors[i].name == num) { dt = anchors[i].parentNode; break; }
	}
	if (!dt) return;
	dd = dt.nextSibling;
	while (dd && dd.nodeType != 1) dd = dd.nextSibling;
	popupHide();
	popupBox = document.createElement("div");
	popupBox.style.position = "absolute";
	popupBox.style.color = "#000000";
	popupBox.style.backgroundColor = "#ffffff";
	popupBox.style.border = "1px solid #808080";
	popupBox.style.padding = "5px";
	popupBox.innerHTML = "<dl><dt>" + dt.innerHTML + "</dt><dd>" + (dd ? dd.innerHTML : "") + "</dd></dl>";
	var scrollX = document.documentElement.scrollLeft || document.body.scrollLeft;
	var scrollY = document.documentElement.scrollTop || document.body.scrollTop;
	popupBox.style.left = (e.clientX + scrollX + 10) + "px";
	popupBox.style.top = (e.clientY + scrollY + 10) + "px";
	document.body.appendChild(popupBox);
}

function popupHide() {
	if (popupBox) {
		popupBox.parentNode.removeChild(popupBox);
		popupBox = null;
	}
}

document.onmouseover = popupShow;
document.onmouseout = function (e) {
	if (popupLink(e || window.event)) popupHide();
};
