/* Stand-in for Telerik's jQueryInclude script: makes the embedded jQuery the page's $. */
window.$ = window.jQuery;
